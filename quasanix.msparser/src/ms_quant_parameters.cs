/*
 * Wraps a native collection of quantitation parameters as a subclass of ms_xml_parameters, with
 * the same ownership and disposal pattern as the other wrappers. Parameters are appended, read,
 * replaced and removed by index or by name through msparserPINVOKE. Lookups return non-owning
 * wrappers around native parameters that this object still holds.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_parameters : ms_xml_parameters {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast address and the ownership flag, while this class keeps the
  /// derived pointer.
  /// </summary>
  internal ms_quant_parameters(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_parameters_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_parameters obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_quant_parameters obj) {
    HandleRef ptr = new HandleRef(null, IntPtr.Zero);

    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
    }
    return ptr;
  }

  /// <summary>
  /// Deletes through the derived entry only while owning, and clears ownership before base.Dispose
  /// runs. A repeat call finds a zero handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_parameters(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Unlike the copy constructor, no pending-exception check follows this one.
  /// </summary>
  public ms_quant_parameters() : this(msparserPINVOKE.new_ms_quant_parameters__SWIG_0(), true) {
  }

  public ms_quant_parameters(ms_quant_parameters src) : this(msparserPINVOKE.new_ms_quant_parameters__SWIG_1(ms_quant_parameters.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_parameters_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_parameters right) {
    msparserPINVOKE.ms_quant_parameters_copyFrom(swigCPtr, ms_quant_parameters.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameters_getSchemaType(swigCPtr);
    return ret;
  }

  public override int getNumberOfParameters() {
    int ret = msparserPINVOKE.ms_quant_parameters_getNumberOfParameters(swigCPtr);
    return ret;
  }

  public override void clearParameters() {
    msparserPINVOKE.ms_quant_parameters_clearParameters(swigCPtr);
  }

  /// <summary>
  /// Passes the handle of item. This call leaves the ownership flag of item's wrapper unchanged.
  /// </summary>
  public void appendParameter(ms_quant_parameter item) {
    msparserPINVOKE.ms_quant_parameters_appendParameter(swigCPtr, ms_quant_parameter.getCPtr(item));
  }

  /// <summary>
  /// A zero pointer from the native lookup becomes null. Otherwise the wrapper is created without
  /// ownership, so disposing it never deletes the parameter, whose memory this wrapper does not
  /// control. getParameterByName works the same way.
  /// </summary>
  public ms_quant_parameter getParameterByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_parameters_getParameterByNumber(swigCPtr, idx);
    ms_quant_parameter ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_parameter(cPtr, false);
    return ret;
  }

  public ms_quant_parameter getParameterByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_parameters_getParameterByName(swigCPtr, name);
    ms_quant_parameter ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_parameter(cPtr, false);
    return ret;
  }

  /// <summary>
  /// param is passed by handle, and the native bool result is returned as is. The by-name form
  /// works the same way.
  /// </summary>
  public bool updateParameterByNumber(int idx, ms_quant_parameter param) {
    bool ret = msparserPINVOKE.ms_quant_parameters_updateParameterByNumber(swigCPtr, idx, ms_quant_parameter.getCPtr(param));
    return ret;
  }

  public bool updateParameterByName(string name, ms_quant_parameter param) {
    bool ret = msparserPINVOKE.ms_quant_parameters_updateParameterByName(swigCPtr, name, ms_quant_parameter.getCPtr(param));
    return ret;
  }

  /// <summary>
  /// Overrides the base delete calls with this class's own native entries and returns their bool
  /// result.
  /// </summary>
  public override bool deleteParameterByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_parameters_deleteParameterByNumber(swigCPtr, idx);
    return ret;
  }

  public override bool deleteParameterByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_parameters_deleteParameterByName(swigCPtr, name);
    return ret;
  }

  public override string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameters_getParameterSchemaType(swigCPtr);
    return ret;
  }
}

}

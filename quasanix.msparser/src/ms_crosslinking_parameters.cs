/*
 * Wraps a native list of crosslinking parameters and is the base of ms_crosslinking_filters. It
 * overrides the count, clear and delete methods of ms_xml_parameters with its own native entry
 * points. It adds typed methods to append, and to get or update by index or by name, each taking
 * or returning ms_crosslinking_parameter wrappers. Lookups return null when the native side
 * returns a zero pointer.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_crosslinking_parameters : ms_xml_parameters {
  private HandleRef swigCPtr;

  internal ms_crosslinking_parameters(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_parameters_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_parameters obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_crosslinking_parameters obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_parameters(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates an owned instance: the ownership flag is true, so Dispose deletes the native list.
  /// </summary>
  public ms_crosslinking_parameters() : this(msparserPINVOKE.new_ms_crosslinking_parameters__SWIG_0(), true) {
  }

  public ms_crosslinking_parameters(ms_crosslinking_parameters src) : this(msparserPINVOKE.new_ms_crosslinking_parameters__SWIG_1(ms_crosslinking_parameters.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// This method is not virtual, so the static type of the reference decides which defaultValues
  /// runs. Through an ms_xml_parameters reference, the base version is called instead.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_parameters_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_parameters right) {
    msparserPINVOKE.ms_crosslinking_parameters_copyFrom(swigCPtr, ms_crosslinking_parameters.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameters_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Overridden, so calls made through an ms_xml_parameters reference still reach this type's
  /// native entry point.
  /// </summary>
  public override int getNumberOfParameters() {
    int ret = msparserPINVOKE.ms_crosslinking_parameters_getNumberOfParameters(swigCPtr);
    return ret;
  }

  public override void clearParameters() {
    msparserPINVOKE.ms_crosslinking_parameters_clearParameters(swigCPtr);
  }

  public void appendParameter(ms_crosslinking_parameter item) {
    msparserPINVOKE.ms_crosslinking_parameters_appendParameter(swigCPtr, ms_crosslinking_parameter.getCPtr(item));
  }

  public ms_crosslinking_parameter getParameterByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_parameters_getParameterByNumber(swigCPtr, idx);
    // Element wrappers are created without ownership. A zero pointer from an index or name lookup
    // gives null.
    ms_crosslinking_parameter ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_parameter(cPtr, false);
    return ret;
  }

  public ms_crosslinking_parameter getParameterByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_parameters_getParameterByName(swigCPtr, name);
    ms_crosslinking_parameter ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_parameter(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Returns the native result unchanged. A null param is passed as a zero pointer through getCPtr.
  /// </summary>
  public bool updateParameterByNumber(int idx, ms_crosslinking_parameter param) {
    bool ret = msparserPINVOKE.ms_crosslinking_parameters_updateParameterByNumber(swigCPtr, idx, ms_crosslinking_parameter.getCPtr(param));
    return ret;
  }

  public bool updateParameterByName(string name, ms_crosslinking_parameter param) {
    bool ret = msparserPINVOKE.ms_crosslinking_parameters_updateParameterByName(swigCPtr, name, ms_crosslinking_parameter.getCPtr(param));
    return ret;
  }

  public override bool deleteParameterByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_parameters_deleteParameterByNumber(swigCPtr, idx);
    return ret;
  }

  public override bool deleteParameterByName(string name) {
    bool ret = msparserPINVOKE.ms_crosslinking_parameters_deleteParameterByName(swigCPtr, name);
    return ret;
  }

  public override string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameters_getParameterSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Base wrapper for native parameter lists, with validation against an ms_xml_schema. It declares
 * the virtual count, clear, delete by index or name, and parameter schema type methods that
 * ms_crosslinking_parameters overrides. It has no public constructor, so instances come from
 * derived constructors passing an upcast pointer or from internal code wrapping a native pointer.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_xml_parameters : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  internal ms_xml_parameters(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_xml_parameters_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_xml_parameters obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_xml_parameters obj) {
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

  /// <summary>
  /// If a derived Dispose has already cleared the shared swigCMemOwn flag, this only resets the
  /// handle. It deletes the object only when this level still owns it.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_xml_parameters(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Not virtual, so derived types declare their own defaultValues instead of overriding this one.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_xml_parameters_defaultValues(swigCPtr);
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameters_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_parameters_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_parameters_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public virtual int getNumberOfParameters() {
    int ret = msparserPINVOKE.ms_xml_parameters_getNumberOfParameters(swigCPtr);
    return ret;
  }

  public virtual void clearParameters() {
    msparserPINVOKE.ms_xml_parameters_clearParameters(swigCPtr);
  }

  /// <summary>
  /// Virtual, so when a derived list is called through this type, its own element-specific native
  /// deletion runs.
  /// </summary>
  public virtual bool deleteParameterByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_xml_parameters_deleteParameterByNumber(swigCPtr, idx);
    return ret;
  }

  public virtual bool deleteParameterByName(string name) {
    bool ret = msparserPINVOKE.ms_xml_parameters_deleteParameterByName(swigCPtr, name);
    return ret;
  }

  public virtual string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameters_getParameterSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native satellite object whose only setting is an optional modification group of type
 * ms_quant_modgroup. It also carries the defaults, copy and validation calls of its
 * ms_xml_IValidatable base. Calls forward swigCPtr to msparserPINVOKE. The group is read back as a
 * non-owning wrapper, while the satellite itself is freed by Dispose only when it owns its native
 * object.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_satellite : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// Upcast pointer for the base, original pointer kept here; ownership comes from cMemoryOwn.
  /// </summary>
  internal ms_quant_satellite(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_satellite_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_satellite obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Clears ownership and disposes without deleting, then returns the still-valid pointer. Throws
  /// for a non-owning object.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_satellite obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// The flag is cleared before the delete so repeated calls cannot delete twice, then the handle
  /// is zeroed and the base disposed.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_satellite(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_satellite() : this(msparserPINVOKE.new_ms_quant_satellite__SWIG_0(), true) {
  }

  public ms_quant_satellite(ms_quant_satellite src) : this(msparserPINVOKE.new_ms_quant_satellite__SWIG_1(ms_quant_satellite.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_satellite_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_satellite right) {
    msparserPINVOKE.ms_quant_satellite_copyFrom(swigCPtr, ms_quant_satellite.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_satellite_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_satellite_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_satellite_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveModifications() {
    bool ret = msparserPINVOKE.ms_quant_satellite_haveModifications(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A zero pointer becomes null. Otherwise the wrapper is built with cMemoryOwn false, so
  /// disposing it does not delete the group held by the native satellite.
  /// </summary>
  public ms_quant_modgroup getModifications() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_satellite_getModifications(swigCPtr);
    ms_quant_modgroup ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_modgroup(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The group is passed by handle; a null argument sends a zero handle. The caller's wrapper keeps
  /// its own ownership flag.
  /// </summary>
  public void setModifications(ms_quant_modgroup moverz) {
    msparserPINVOKE.ms_quant_satellite_setModifications(swigCPtr, ms_quant_modgroup.getCPtr(moverz));
  }

  public void dropModifications() {
    msparserPINVOKE.ms_quant_satellite_dropModifications(swigCPtr);
  }

  public string getModificationsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_satellite_getModificationsSchemaType(swigCPtr);
    return ret;
  }

}

}

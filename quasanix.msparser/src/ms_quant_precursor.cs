/*
 * Wraps a native ms_quant_precursor object that derives from the ms_quant_parameters wrapper, with
 * every call passing the stored handle to msparserPINVOKE. Objects from the public constructors
 * own their native memory, Dispose deletes it only while owned, and swigRelease moves ownership to
 * the caller. The class exposes three booleans: AllowMassTimeMatch, AllowElutionShift and
 * AllChargeStates. All three have have, is, drop and schema type calls, but only
 * AllowMassTimeMatch has a set call here.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_precursor : ms_quant_parameters {
  /// <summary>
  /// Handle for this derived type; it is kept beside the base class handle and set to zero once
  /// Dispose has run.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// Ownership is decided by the caller through cMemoryOwn; the public constructors always pass
  /// true.
  /// </summary>
  internal ms_quant_precursor(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_precursor_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_precursor obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_quant_precursor obj) {
    if (obj != null) {
      // Releasing a wrapper that does not own its memory throws rather than returning a handle the
      // caller might later delete.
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
    // Under the lock, the native delete runs only if the handle is non-zero and still owned; the
    // handle is zeroed either way, so a second call does nothing here.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_precursor(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_precursor() : this(msparserPINVOKE.new_ms_quant_precursor__SWIG_0(), true) {
  }

  public ms_quant_precursor(ms_quant_precursor src) : this(msparserPINVOKE.new_ms_quant_precursor__SWIG_1(ms_quant_precursor.getCPtr(src)), true) {
    // A recorded native exception is raised only after construction, so the wrapper already owns
    // the copied object when it throws.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_precursor_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_precursor right) {
    msparserPINVOKE.ms_quant_precursor_copyFrom(swigCPtr, ms_quant_precursor.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_precursor_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    // A null schema is passed as a zero handle; the native result is returned unchanged as a
    // string.
    string ret = msparserPINVOKE.ms_quant_precursor_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_precursor_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Among the three boolean values, only this one can be set from this class.
  /// </summary>
  public bool haveAllowMassTimeMatch() {
    bool ret = msparserPINVOKE.ms_quant_precursor_haveAllowMassTimeMatch(swigCPtr);
    return ret;
  }

  public bool isAllowMassTimeMatch() {
    bool ret = msparserPINVOKE.ms_quant_precursor_isAllowMassTimeMatch(swigCPtr);
    return ret;
  }

  public void setAllowMassTimeMatch(bool value) {
    msparserPINVOKE.ms_quant_precursor_setAllowMassTimeMatch(swigCPtr, value);
  }

  public void dropAllowMassTimeMatch() {
    msparserPINVOKE.ms_quant_precursor_dropAllowMassTimeMatch(swigCPtr);
  }

  public string getAllowMassTimeMatchSchemaType() {
    string ret = msparserPINVOKE.ms_quant_precursor_getAllowMassTimeMatchSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// AllowElutionShift has no set call in this class; it can be queried with have, read with is and
  /// dropped.
  /// </summary>
  public bool haveAllowElutionShift() {
    bool ret = msparserPINVOKE.ms_quant_precursor_haveAllowElutionShift(swigCPtr);
    return ret;
  }

  public bool isAllowElutionShift() {
    bool ret = msparserPINVOKE.ms_quant_precursor_isAllowElutionShift(swigCPtr);
    return ret;
  }

  public void dropAllowElutionShift() {
    msparserPINVOKE.ms_quant_precursor_dropAllowElutionShift(swigCPtr);
  }

  public string getAllowElutionShiftSchemaType() {
    string ret = msparserPINVOKE.ms_quant_precursor_getAllowElutionShiftSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// AllChargeStates likewise has no set call here, only have, is, drop and schema type.
  /// </summary>
  public bool haveAllChargeStates() {
    bool ret = msparserPINVOKE.ms_quant_precursor_haveAllChargeStates(swigCPtr);
    return ret;
  }

  public bool isAllChargeStates() {
    bool ret = msparserPINVOKE.ms_quant_precursor_isAllChargeStates(swigCPtr);
    return ret;
  }

  public void dropAllChargeStates() {
    msparserPINVOKE.ms_quant_precursor_dropAllChargeStates(swigCPtr);
  }

  public string getAllChargeStatesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_precursor_getAllChargeStatesSchemaType(swigCPtr);
    return ret;
  }

}

}

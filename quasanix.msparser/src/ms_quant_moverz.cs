/*
 * Wraps a native m/z value object whose optional monoisotopic and average values are strings, each
 * with have, get, set, drop and schema-type calls forwarded through msparserPINVOKE. It keeps the
 * same owned-versus-borrowed lifecycle as the other wrappers: owned objects are deleted once on
 * Dispose.
 */
using System;

namespace quasanix.msparser {

public class ms_quant_moverz : ms_xml_IValidatable {
  /// <summary>
  /// Unconverted native pointer for this class; Dispose replaces it with a zero handle, after which
  /// calls pass a null pointer.
  /// </summary>
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  internal ms_quant_moverz(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_moverz_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_moverz obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws for a wrapper that does not own its object. Otherwise it captures the pointer, clears
  /// ownership, then disposes, so the native object survives for the caller.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_moverz obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Deletes only when the handle is non-zero and owned, clearing the flag first, so a second call
  /// deletes nothing; base.Dispose runs on every path.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_moverz(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_moverz() : this(msparserPINVOKE.new_ms_quant_moverz__SWIG_0(), true) {
  }

  /// <summary>
  /// Owned copy of src; a native failure surfaces here as a rethrown pending exception.
  /// </summary>
  public ms_quant_moverz(ms_quant_moverz src) : this(msparserPINVOKE.new_ms_quant_moverz__SWIG_1(ms_quant_moverz.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_moverz_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_moverz right) {
    msparserPINVOKE.ms_quant_moverz_copyFrom(swigCPtr, ms_quant_moverz.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_moverz_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_moverz_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_moverz_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Monoisotopic and average values travel as strings in both directions; no numeric parsing or
  /// range check happens on this side.
  /// </summary>
  public bool haveMonoisotopic() {
    bool ret = msparserPINVOKE.ms_quant_moverz_haveMonoisotopic(swigCPtr);
    return ret;
  }

  public string getMonoisotopic() {
    string ret = msparserPINVOKE.ms_quant_moverz_getMonoisotopic(swigCPtr);
    return ret;
  }

  public void setMonoisotopic(string value) {
    msparserPINVOKE.ms_quant_moverz_setMonoisotopic(swigCPtr, value);
  }

  public void dropMonoisotopic() {
    msparserPINVOKE.ms_quant_moverz_dropMonoisotopic(swigCPtr);
  }

  public string getMonoisotopicSchemaType() {
    string ret = msparserPINVOKE.ms_quant_moverz_getMonoisotopicSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAverage() {
    bool ret = msparserPINVOKE.ms_quant_moverz_haveAverage(swigCPtr);
    return ret;
  }

  public string getAverage() {
    string ret = msparserPINVOKE.ms_quant_moverz_getAverage(swigCPtr);
    return ret;
  }

  public void setAverage(string value) {
    msparserPINVOKE.ms_quant_moverz_setAverage(swigCPtr, value);
  }

  public void dropAverage() {
    msparserPINVOKE.ms_quant_moverz_dropAverage(swigCPtr);
  }

  public string getAverageSchemaType() {
    string ret = msparserPINVOKE.ms_quant_moverz_getAverageSchemaType(swigCPtr);
    return ret;
  }
}

}

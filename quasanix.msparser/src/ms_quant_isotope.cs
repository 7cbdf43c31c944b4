/*
 * Wraps a native isotope element holding two optional string fields, Old and New, with validation
 * against a schema object. Lifetime works as in the other wrappers: the public constructors make
 * owned native objects, Dispose deletes an owned object once under a lock, and swigRelease moves
 * ownership out. Each field has have, get, set, drop and schema-type calls that forward directly
 * to msparserPINVOKE.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_quant_isotope : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// Stores the raw pointer here and gives the upcast form to the validatable base, so each level
  /// has its own view of the same native object.
  /// </summary>
  internal ms_quant_isotope(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_isotope_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_isotope obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Clears ownership before disposing so that the native object survives and the returned handle
  /// goes to the caller. A wrapper that does not own its object throws.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_isotope obj) {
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
  /// Deletes only when owned, and zeroes the handle either way, so repeated calls reach only the
  /// base Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_isotope(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_isotope() : this(msparserPINVOKE.new_ms_quant_isotope__SWIG_0(), true) {
  }

  /// <summary>
  /// A pending native exception from the copy is thrown after the wrapper has been set up.
  /// </summary>
  public ms_quant_isotope(ms_quant_isotope src) : this(msparserPINVOKE.new_ms_quant_isotope__SWIG_1(ms_quant_isotope.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_isotope_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_isotope right) {
    msparserPINVOKE.ms_quant_isotope_copyFrom(swigCPtr, ms_quant_isotope.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_isotope_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_isotope_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_isotope_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Old and New are independent string fields, and nothing in this class sets or checks them
  /// together.
  /// </summary>
  public bool haveOld() {
    bool ret = msparserPINVOKE.ms_quant_isotope_haveOld(swigCPtr);
    return ret;
  }

  public string getOld() {
    string ret = msparserPINVOKE.ms_quant_isotope_getOld(swigCPtr);
    return ret;
  }

  public void setOld(string value) {
    msparserPINVOKE.ms_quant_isotope_setOld(swigCPtr, value);
  }

  public void dropOld() {
    msparserPINVOKE.ms_quant_isotope_dropOld(swigCPtr);
  }

  public string getOldSchemaType() {
    string ret = msparserPINVOKE.ms_quant_isotope_getOldSchemaType(swigCPtr);
    return ret;
  }

  public bool haveNew() {
    bool ret = msparserPINVOKE.ms_quant_isotope_haveNew(swigCPtr);
    return ret;
  }

  public string getNew() {
    string ret = msparserPINVOKE.ms_quant_isotope_getNew(swigCPtr);
    return ret;
  }

  public void setNew(string value) {
    msparserPINVOKE.ms_quant_isotope_setNew(swigCPtr, value);
  }

  public void dropNew() {
    msparserPINVOKE.ms_quant_isotope_dropNew(swigCPtr);
  }

  public string getNewSchemaType() {
    string ret = msparserPINVOKE.ms_quant_isotope_getNewSchemaType(swigCPtr);
    return ret;
  }
}
}

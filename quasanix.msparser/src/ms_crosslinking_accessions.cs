/*
 * Wraps a native list of crosslinking accession elements in a managed class, and each method
 * passes swigCPtr to the matching msparserPINVOKE entry point. An instance is created empty or as
 * a copy of another, then filled with appendAccession, and its elements are read, replaced or
 * removed by index. It also reports schema type names and runs shallow or deep validation against
 * an ms_xml_schema. Dispose frees the native memory only while the swigCMemOwn flag marks this
 * wrapper as its owner.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_crosslinking_accessions : ms_xml_IValidatable {
  /// <summary>
  /// Pointer typed for this level; the base class gets its own upcast pointer, so both fields view
  /// the same native object as different types.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The HandleRef ties the pointer to this wrapper, so the wrapper cannot be collected while a
  /// native call is still using the pointer.
  /// </summary>
  internal ms_crosslinking_accessions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_accessions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_accessions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a new owner. It throws unless this wrapper owns the object and
  /// copies the handle before Dispose clears it. It clears the flag first so that Dispose does not
  /// delete the object.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_accessions obj) {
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
      // A zero handle means Dispose has already run, so repeat calls do nothing. The native object
      // is deleted only when owned, but the handle is cleared either way.
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_accessions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_accessions() : this(msparserPINVOKE.new_ms_crosslinking_accessions__SWIG_0(), true) {
  }

  public ms_crosslinking_accessions(ms_crosslinking_accessions src) : this(msparserPINVOKE.new_ms_crosslinking_accessions__SWIG_1(ms_crosslinking_accessions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_accessions_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_accessions right) {
    msparserPINVOKE.ms_crosslinking_accessions_copyFrom(swigCPtr, ms_crosslinking_accessions.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_accessions_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_accessions_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_accessions_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfAccessions() {
    int ret = msparserPINVOKE.ms_crosslinking_accessions_getNumberOfAccessions(swigCPtr);
    return ret;
  }

  public void clearAccessions() {
    msparserPINVOKE.ms_crosslinking_accessions_clearAccessions(swigCPtr);
  }

  public void appendAccession(ms_crosslinking_accession item) {
    msparserPINVOKE.ms_crosslinking_accessions_appendAccession(swigCPtr, ms_crosslinking_accession.getCPtr(item));
  }

  public ms_crosslinking_accession getAccessionByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_accessions_getAccessionByNumber(swigCPtr, idx);
    // A zero pointer becomes null. Otherwise the wrapper is built with ownership false, so it is
    // not marked as owner of the element the list holds.
    ms_crosslinking_accession ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_accession(cPtr, false);
    return ret;
  }

  public bool updateAccessionByNumber(int idx, ms_crosslinking_accession accession) {
    bool ret = msparserPINVOKE.ms_crosslinking_accessions_updateAccessionByNumber(swigCPtr, idx, ms_crosslinking_accession.getCPtr(accession));
    return ret;
  }

  public bool deleteAccessionByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_accessions_deleteAccessionByNumber(swigCPtr, idx);
    return ret;
  }

  public string getAccessionSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_accessions_getAccessionSchemaType(swigCPtr);
    return ret;
  }

}

}

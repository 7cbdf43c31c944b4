/*
 * Wraps one native normalisation protein entry holding an accession string, with have, get, set
 * and drop accessors and a schema-type query. Entries made by the public constructors own their
 * native object. Those returned by the proteins collection are built with cMemoryOwn false and
 * never delete it.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_normalisation_protein : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The base class is handed the upcast pointer, and swigCPtr stores the original pointer used by
  /// every accessor below.
  /// </summary>
  internal ms_quant_normalisation_protein(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_normalisation_protein_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_normalisation_protein obj) {
    // A null entry is turned into a zero handle rather than raising an exception on this side.
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_normalisation_protein obj) {
    // The old handle is saved before Dispose zeroes it. Dispose skips the delete because ownership
    // was cleared first. A non-owning wrapper throws instead.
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

  protected override void Dispose(bool disposing) {
    lock(this) {
      // A wrapper with a zero handle skips both the delete and the reset and goes straight to
      // base.Dispose.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_normalisation_protein(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_normalisation_protein() : this(msparserPINVOKE.new_ms_quant_normalisation_protein__SWIG_0(), true) {
  }

  public ms_quant_normalisation_protein(ms_quant_normalisation_protein src) : this(msparserPINVOKE.new_ms_quant_normalisation_protein__SWIG_1(ms_quant_normalisation_protein.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_normalisation_protein_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_normalisation_protein right) {
    msparserPINVOKE.ms_quant_normalisation_protein_copyFrom(swigCPtr, ms_quant_normalisation_protein.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_protein_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_protein_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_protein_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveAccession() {
    bool ret = msparserPINVOKE.ms_quant_normalisation_protein_haveAccession(swigCPtr);
    return ret;
  }

  public string getAccession() {
    string ret = msparserPINVOKE.ms_quant_normalisation_protein_getAccession(swigCPtr);
    return ret;
  }

  public void setAccession(string value) {
    // The accession string goes straight to the native call, and this wrapper stores nothing
    // itself.
    msparserPINVOKE.ms_quant_normalisation_protein_setAccession(swigCPtr, value);
  }

  public void dropAccession() {
    msparserPINVOKE.ms_quant_normalisation_protein_dropAccession(swigCPtr);
  }

  public string getAccessionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_protein_getAccessionSchemaType(swigCPtr);
    return ret;
  }
}
}

/*
 * Wraps one native normalisation peptide entry whose only field is a sequence string, reached
 * through have, get, set and drop accessors and a schema-type query. The public constructors
 * create and own a native entry. Instances built with cMemoryOwn false, such as those returned by
 * getPeptide, never delete theirs. Every accessor reads or writes the native object directly.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_normalisation_peptide : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// Two handles exist: the base constructor receives the upcast pointer, while swigCPtr keeps the
  /// pointer typed as this class for the calls below.
  /// </summary>
  internal ms_quant_normalisation_peptide(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_normalisation_peptide_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_normalisation_peptide obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns the raw pointer and leaves this wrapper empty and non-owning, so its later Dispose
  /// deletes nothing. Throws if ownership was never held.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_normalisation_peptide obj) {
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
      // Only an owned, non-zero handle is deleted; a borrowed entry just has its handle zeroed.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_normalisation_peptide(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_normalisation_peptide() : this(msparserPINVOKE.new_ms_quant_normalisation_peptide__SWIG_0(), true) {
  }

  public ms_quant_normalisation_peptide(ms_quant_normalisation_peptide src) : this(msparserPINVOKE.new_ms_quant_normalisation_peptide__SWIG_1(ms_quant_normalisation_peptide.getCPtr(src)), true) {
    // Any native exception left pending by the copy is thrown only after the wrapper has been
    // built.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_normalisation_peptide_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_normalisation_peptide right) {
    msparserPINVOKE.ms_quant_normalisation_peptide_copyFrom(swigCPtr, ms_quant_normalisation_peptide.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptide_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptide_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptide_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveSequence() {
    bool ret = msparserPINVOKE.ms_quant_normalisation_peptide_haveSequence(swigCPtr);
    return ret;
  }

  public string getSequence() {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptide_getSequence(swigCPtr);
    return ret;
  }

  /// <summary>
  /// No copy of the value is kept here, so getSequence reads back from the native object on every
  /// call.
  /// </summary>
  public void setSequence(string value) {
    msparserPINVOKE.ms_quant_normalisation_peptide_setSequence(swigCPtr, value);
  }

  public void dropSequence() {
    msparserPINVOKE.ms_quant_normalisation_peptide_dropSequence(swigCPtr);
  }

  public string getSequenceSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptide_getSequenceSchemaType(swigCPtr);
    return ret;
  }
}
}

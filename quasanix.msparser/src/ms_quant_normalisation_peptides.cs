/*
 * Wraps a native, index-addressed list of normalisation peptide entries. Entries are added with
 * appendPeptide, read with getPeptide, replaced with updatePeptide and removed with deletePeptide
 * or clearPeptides, and getNumberOfPeptides reports the count. Every index is passed straight to
 * the native side, which alone decides what an out-of-range index does. Returned entries are
 * non-owning wrappers, while collections made by the public constructors own their native list.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_normalisation_peptides : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  internal ms_quant_normalisation_peptides(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_normalisation_peptides_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_normalisation_peptides obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_normalisation_peptides obj) {
    // Transfers ownership out. The flag is cleared before Dispose so the list survives, and the
    // returned handle is the caller's to manage.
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
      // Clearing swigCMemOwn before the delete call means a repeated Dispose cannot delete the
      // list twice.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_normalisation_peptides(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_normalisation_peptides() : this(msparserPINVOKE.new_ms_quant_normalisation_peptides__SWIG_0(), true) {
  }

  public ms_quant_normalisation_peptides(ms_quant_normalisation_peptides src) : this(msparserPINVOKE.new_ms_quant_normalisation_peptides__SWIG_1(ms_quant_normalisation_peptides.getCPtr(src)), true) {
    // The copy is made natively from src, and a pending native exception is rethrown here.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_normalisation_peptides_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_normalisation_peptides right) {
    msparserPINVOKE.ms_quant_normalisation_peptides_copyFrom(swigCPtr, ms_quant_normalisation_peptides.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptides_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptides_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptides_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfPeptides() {
    int ret = msparserPINVOKE.ms_quant_normalisation_peptides_getNumberOfPeptides(swigCPtr);
    return ret;
  }

  public void clearPeptides() {
    msparserPINVOKE.ms_quant_normalisation_peptides_clearPeptides(swigCPtr);
  }

  public void appendPeptide(ms_quant_normalisation_peptide pep) {
    // The ownership flag of pep is left unchanged, so pep still deletes its own native object when
    // it is disposed.
    msparserPINVOKE.ms_quant_normalisation_peptides_appendPeptide(swigCPtr, ms_quant_normalisation_peptide.getCPtr(pep));
  }

  public ms_quant_normalisation_peptide getPeptide(int idx) {
    // A zero pointer becomes null. A non-null result is wrapped with cMemoryOwn false, so
    // disposing it leaves the entry in the list.
    IntPtr cPtr = msparserPINVOKE.ms_quant_normalisation_peptides_getPeptide(swigCPtr, idx);
    ms_quant_normalisation_peptide ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_normalisation_peptide(cPtr, false);
    return ret;
  }

  public bool updatePeptide(int idx, ms_quant_normalisation_peptide pep) {
    // idx is not checked here; the bool is returned exactly as the native call gives it.
    bool ret = msparserPINVOKE.ms_quant_normalisation_peptides_updatePeptide(swigCPtr, idx, ms_quant_normalisation_peptide.getCPtr(pep));
    return ret;
  }

  public bool deletePeptide(int idx) {
    bool ret = msparserPINVOKE.ms_quant_normalisation_peptides_deletePeptide(swigCPtr, idx);
    return ret;
  }

  public string getPeptideSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_peptides_getPeptideSchemaType(swigCPtr);
    return ret;
  }
}
}

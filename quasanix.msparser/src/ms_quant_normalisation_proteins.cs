/*
 * Wraps a native, index-addressed list of normalisation protein entries, with append, get, update,
 * delete and clear operations and a count. Each index is forwarded unchecked, so the native side
 * decides the result for a bad index. getProtein returns a non-owning wrapper, or null when the
 * native pointer is zero. Lists made by the public constructors own and delete their native
 * object.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_normalisation_proteins : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  internal ms_quant_normalisation_proteins(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_normalisation_proteins_SWIGUpcast(cPtr), cMemoryOwn) {
    // Keeps the pointer typed as this class, while the upcast pointer goes to the base
    // constructor.
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_normalisation_proteins obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_normalisation_proteins obj) {
    // The caller takes over the native list. The wrapper stops owning it, is disposed without
    // deleting it, and returns its former handle.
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
      // Held under lock(this), so concurrent Dispose calls do not both reach
      // delete_ms_quant_normalisation_proteins.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_normalisation_proteins(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_normalisation_proteins() : this(msparserPINVOKE.new_ms_quant_normalisation_proteins__SWIG_0(), true) {
  }

  public ms_quant_normalisation_proteins(ms_quant_normalisation_proteins src) : this(msparserPINVOKE.new_ms_quant_normalisation_proteins__SWIG_1(ms_quant_normalisation_proteins.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_normalisation_proteins_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_normalisation_proteins right) {
    msparserPINVOKE.ms_quant_normalisation_proteins_copyFrom(swigCPtr, ms_quant_normalisation_proteins.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_proteins_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_proteins_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_proteins_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfProteins() {
    int ret = msparserPINVOKE.ms_quant_normalisation_proteins_getNumberOfProteins(swigCPtr);
    return ret;
  }

  public void clearProteins() {
    msparserPINVOKE.ms_quant_normalisation_proteins_clearProteins(swigCPtr);
  }

  public void appendProtein(ms_quant_normalisation_protein protein) {
    // The ownership of protein is unchanged by this call, and a null protein is sent as a zero
    // handle.
    msparserPINVOKE.ms_quant_normalisation_proteins_appendProtein(swigCPtr, ms_quant_normalisation_protein.getCPtr(protein));
  }

  public ms_quant_normalisation_protein getProtein(int idx) {
    // Non-owning result: disposing the returned entry never deletes the list element.
    IntPtr cPtr = msparserPINVOKE.ms_quant_normalisation_proteins_getProtein(swigCPtr, idx);
    ms_quant_normalisation_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_normalisation_protein(cPtr, false);
    return ret;
  }

  public bool updateProtein(int idx, ms_quant_normalisation_protein protein) {
    // updateProtein and deleteProtein return the native bool as it stands, with no index check on
    // this side.
    bool ret = msparserPINVOKE.ms_quant_normalisation_proteins_updateProtein(swigCPtr, idx, ms_quant_normalisation_protein.getCPtr(protein));
    return ret;
  }

  public bool deleteProtein(int idx) {
    bool ret = msparserPINVOKE.ms_quant_normalisation_proteins_deleteProtein(swigCPtr, idx);
    return ret;
  }

  public string getProteinSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_proteins_getProteinSchemaType(swigCPtr);
    return ret;
  }
}
}

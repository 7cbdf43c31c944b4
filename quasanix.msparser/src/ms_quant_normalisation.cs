/*
 * Wraps a native quantitation normalisation object and forwards every call, with its handle,
 * through msparserPINVOKE. The object carries an optional method string and optional peptide and
 * protein collections, each with have, get, set and drop accessors plus a schema-type query.
 * Wrappers made by the public constructors own their native object and delete it in Dispose. Child
 * collections returned by getPeptides and getProteins are wrapped without ownership. After Dispose
 * the handle is zero, and later calls pass that zero handle on to the native side.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_normalisation : ms_quant_parameters {
  /// <summary>
  /// Native pointer typed as this class, kept apart from the upcast pointer given to the base
  /// constructor; Dispose resets it to a zero handle before calling base.Dispose.
  /// </summary>
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object: the public constructors pass
  /// true, and the child accessors pass false. The HandleRef keeps this wrapper reachable while a
  /// native call that uses the handle is running.
  /// </summary>
  internal ms_quant_normalisation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_normalisation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so a null argument reaches the native call as a null
  /// pointer instead of failing here.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_normalisation obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a new owner. Clearing the ownership flag before Dispose stops the
  /// delete, Dispose zeroes this wrapper's handle, and the saved pointer is returned to the caller.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_normalisation obj) {
    if (obj != null) {
      // Release is refused when this wrapper never owned the object; a null wrapper instead yields
      // a zero handle.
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
    // The lock serialises Dispose calls, so a second call finds a zero handle and skips the
    // delete. base.Dispose still runs on every call.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_normalisation(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_normalisation() : this(msparserPINVOKE.new_ms_quant_normalisation__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src on the native side, then rethrows any exception the native layer recorded during
  /// that copy.
  /// </summary>
  public ms_quant_normalisation(ms_quant_normalisation src) : this(msparserPINVOKE.new_ms_quant_normalisation__SWIG_1(ms_quant_normalisation.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_normalisation_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_normalisation right) {
    msparserPINVOKE.ms_quant_normalisation_copyFrom(swigCPtr, ms_quant_normalisation.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_normalisation_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveMethod() {
    bool ret = msparserPINVOKE.ms_quant_normalisation_haveMethod(swigCPtr);
    return ret;
  }

  public string getMethod() {
    string ret = msparserPINVOKE.ms_quant_normalisation_getMethod(swigCPtr);
    return ret;
  }

  public void setMethod(string value) {
    msparserPINVOKE.ms_quant_normalisation_setMethod(swigCPtr, value);
  }

  public void dropMethod() {
    msparserPINVOKE.ms_quant_normalisation_dropMethod(swigCPtr);
  }

  public string getMethodSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_getMethodSchemaType(swigCPtr);
    return ret;
  }

  public bool havePeptides() {
    bool ret = msparserPINVOKE.ms_quant_normalisation_havePeptides(swigCPtr);
    return ret;
  }

  public ms_quant_normalisation_peptides getPeptides() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_normalisation_getPeptides(swigCPtr);
    // A zero native pointer yields null. Otherwise the wrapper is built with cMemoryOwn false, so
    // disposing it never deletes the peptide collection.
    ms_quant_normalisation_peptides ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_normalisation_peptides(cPtr, false);
    return ret;
  }

  public void setPeptides(ms_quant_normalisation_peptides peptides) {
    msparserPINVOKE.ms_quant_normalisation_setPeptides(swigCPtr, ms_quant_normalisation_peptides.getCPtr(peptides));
  }

  public void dropPeptides() {
    msparserPINVOKE.ms_quant_normalisation_dropPeptides(swigCPtr);
  }

  public string getPeptidesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_getPeptidesSchemaType(swigCPtr);
    return ret;
  }

  public bool haveProteins() {
    bool ret = msparserPINVOKE.ms_quant_normalisation_haveProteins(swigCPtr);
    return ret;
  }

  public ms_quant_normalisation_proteins getProteins() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_normalisation_getProteins(swigCPtr);
    ms_quant_normalisation_proteins ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_normalisation_proteins(cPtr, false);
    return ret;
  }

  public void setProteins(ms_quant_normalisation_proteins proteins) {
    msparserPINVOKE.ms_quant_normalisation_setProteins(swigCPtr, ms_quant_normalisation_proteins.getCPtr(proteins));
  }

  public void dropProteins() {
    msparserPINVOKE.ms_quant_normalisation_dropProteins(swigCPtr);
  }

  public string getProteinsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_normalisation_getProteinsSchemaType(swigCPtr);
    return ret;
  }
}
}

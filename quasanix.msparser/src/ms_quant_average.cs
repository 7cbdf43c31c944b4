/*
 * Wraps a native ms_quant_average object as an ms_quant_parameters subclass and forwards every
 * public call to msparserPINVOKE with the handle held in swigCPtr. A wrapper either creates and
 * owns a new native object, or wraps an existing pointer with an ownership flag the caller
 * chooses. NumPeptides, Selection, ReferenceAccession, ReferenceDatabase and ReferenceAmount each
 * have have, get, set and drop calls plus a schema-type query. Ownership either leaves through
 * swigRelease or ends in Dispose, which deletes the native object only while this wrapper owns it.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_quant_average : ms_quant_parameters {
  /// <summary>
  /// This class's own native pointer, kept apart from the upcast pointer that the base receives.
  /// HandleRef keeps this wrapper reachable while a native call that uses it runs.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// With cMemoryOwn true, this wrapper must delete the native object in Dispose; with false, it
  /// only borrows the pointer.
  /// </summary>
  internal ms_quant_average(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_average_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper gives a zero handle instead of throwing, so null arguments reach the native
  /// side as null pointers.
  /// </summary>
  internal static HandleRef getCPtr(ms_quant_average obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller. It throws unless this wrapper owns the object, clears the flag
  /// so that Dispose skips the delete, and then returns the still-live pointer. A null argument
  /// gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_average obj) {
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
  /// The lock stops concurrent calls from both deleting. A repeat call finds the zero handle and
  /// goes straight to base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Cleared before the delete so that no later Dispose can delete the same object again.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_average(swigCPtr);
        }
        // Zeroed even for a borrowed pointer, so no wrapper keeps using the native object after
        // Dispose.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_average() : this(msparserPINVOKE.new_ms_quant_average__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src passes a zero pointer. Any exception the native layer recorded during the copy is
  /// rethrown here, so a failed copy surfaces as a managed exception.
  /// </summary>
  public ms_quant_average(ms_quant_average src) : this(msparserPINVOKE.new_ms_quant_average__SWIG_1(ms_quant_average.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_average_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_average right) {
    msparserPINVOKE.ms_quant_average_copyFrom(swigCPtr, ms_quant_average.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Validation results come back from the native side as strings, and a null schema is passed as a
  /// zero pointer.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_average_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_average_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveNumPeptides() {
    bool ret = msparserPINVOKE.ms_quant_average_haveNumPeptides(swigCPtr);
    return ret;
  }

  public int getNumPeptides() {
    int ret = msparserPINVOKE.ms_quant_average_getNumPeptides(swigCPtr);
    return ret;
  }

  public void setNumPeptides(int value) {
    msparserPINVOKE.ms_quant_average_setNumPeptides(swigCPtr, value);
  }

  public void dropNumPeptides() {
    msparserPINVOKE.ms_quant_average_dropNumPeptides(swigCPtr);
  }

  public string getNumPeptidesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getNumPeptidesSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSelection() {
    bool ret = msparserPINVOKE.ms_quant_average_haveSelection(swigCPtr);
    return ret;
  }

  public string getSelection() {
    string ret = msparserPINVOKE.ms_quant_average_getSelection(swigCPtr);
    return ret;
  }

  public void setSelection(string value) {
    msparserPINVOKE.ms_quant_average_setSelection(swigCPtr, value);
  }

  public void dropSelection() {
    msparserPINVOKE.ms_quant_average_dropSelection(swigCPtr);
  }

  public string getSelectionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getSelectionSchemaType(swigCPtr);
    return ret;
  }

  public bool haveReferenceAccession() {
    bool ret = msparserPINVOKE.ms_quant_average_haveReferenceAccession(swigCPtr);
    return ret;
  }

  public string getReferenceAccession() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceAccession(swigCPtr);
    return ret;
  }

  public void setReferenceAccession(string value) {
    msparserPINVOKE.ms_quant_average_setReferenceAccession(swigCPtr, value);
  }

  public void dropReferenceAccession() {
    msparserPINVOKE.ms_quant_average_dropReferenceAccession(swigCPtr);
  }

  public string getReferenceAccessionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceAccessionSchemaType(swigCPtr);
    return ret;
  }

  public bool haveReferenceDatabase() {
    bool ret = msparserPINVOKE.ms_quant_average_haveReferenceDatabase(swigCPtr);
    return ret;
  }

  public string getReferenceDatabase() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceDatabase(swigCPtr);
    return ret;
  }

  public void setReferenceDatabase(string value) {
    msparserPINVOKE.ms_quant_average_setReferenceDatabase(swigCPtr, value);
  }

  public void dropReferenceDatabase() {
    msparserPINVOKE.ms_quant_average_dropReferenceDatabase(swigCPtr);
  }

  public string getReferenceDatabaseSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceDatabaseSchemaType(swigCPtr);
    return ret;
  }

  public bool haveReferenceAmount() {
    bool ret = msparserPINVOKE.ms_quant_average_haveReferenceAmount(swigCPtr);
    return ret;
  }

  public string getReferenceAmount() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceAmount(swigCPtr);
    return ret;
  }

  public void setReferenceAmount(string value) {
    msparserPINVOKE.ms_quant_average_setReferenceAmount(swigCPtr, value);
  }

  public void dropReferenceAmount() {
    msparserPINVOKE.ms_quant_average_dropReferenceAmount(swigCPtr);
  }

  public string getReferenceAmountSchemaType() {
    string ret = msparserPINVOKE.ms_quant_average_getReferenceAmountSchemaType(swigCPtr);
    return ret;
  }

}

}

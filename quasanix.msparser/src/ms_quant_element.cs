/*
 * Wraps a native ms_quant_element object, forwarding every public call with its handle to
 * msparserPINVOKE. Symbol and number each have a have/get/set/drop group and a schema-type query.
 * Ownership follows the swigCMemOwn flag shared with the ms_xml_IValidatable base: Dispose deletes
 * the native object only when the wrapper owns it, and swigRelease hands that ownership to the
 * caller.
 */
using System;


namespace quasanix.msparser {
public class ms_quant_element : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// When cMemoryOwn is false the wrapper only borrows the native object, and Dispose will zero the
  /// handle without deleting anything.
  /// </summary>
  internal ms_quant_element(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_element_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_element obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_element obj) {
    if (obj != null) {
      // Throws for a borrowed object, because this wrapper has nothing it can hand over.
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      // Because ownership was already cleared, this only zeroes the handle and runs base cleanup.
      // The returned copy still points at the live native object.
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      // A zero handle means the wrapper was already disposed or released, so the second pass does
      // nothing here beyond base cleanup.
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_element(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_element() : this(msparserPINVOKE.new_ms_quant_element__SWIG_0(), true) {
  }

  public ms_quant_element(ms_quant_element src) : this(msparserPINVOKE.new_ms_quant_element__SWIG_1(ms_quant_element.getCPtr(src)), true) {
    // The copy is made natively first, and any error the native side stored is raised only at this
    // point.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_element_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_element right) {
    msparserPINVOKE.ms_quant_element_copyFrom(swigCPtr, ms_quant_element.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_element_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_element_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_element_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveSymbol() {
    bool ret = msparserPINVOKE.ms_quant_element_haveSymbol(swigCPtr);
    return ret;
  }

  public string getSymbol() {
    string ret = msparserPINVOKE.ms_quant_element_getSymbol(swigCPtr);
    return ret;
  }

  public void setSymbol(string symbol) {
    msparserPINVOKE.ms_quant_element_setSymbol(swigCPtr, symbol);
  }

  public void dropSymbol() {
    msparserPINVOKE.ms_quant_element_dropSymbol(swigCPtr);
  }

  public string getSymbolSchemaType() {
    string ret = msparserPINVOKE.ms_quant_element_getSymbolSchemaType(swigCPtr);
    return ret;
  }

  public bool haveNumber() {
    bool ret = msparserPINVOKE.ms_quant_element_haveNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The value comes straight from the native call, with no check here against haveNumber.
  /// </summary>
  public int getNumber() {
    int ret = msparserPINVOKE.ms_quant_element_getNumber(swigCPtr);
    return ret;
  }

  public void setNumber(int number) {
    msparserPINVOKE.ms_quant_element_setNumber(swigCPtr, number);
  }

  public void dropNumber() {
    msparserPINVOKE.ms_quant_element_dropNumber(swigCPtr);
  }

  public string getNumberSchemaType() {
    string ret = msparserPINVOKE.ms_quant_element_getNumberSchemaType(swigCPtr);
    return ret;
  }

}

}

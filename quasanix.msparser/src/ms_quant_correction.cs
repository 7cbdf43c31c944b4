/*
 * Wraps a native ms_quant_correction object: each public method passes the stored handle to a
 * matching msparserPINVOKE entry point and returns its result unchanged. The wrapper keeps its own
 * handle, and its ms_xml_IValidatable base receives the upcast form of the same pointer. The
 * inherited swigCMemOwn flag decides whether disposal deletes the native object. Shift, type and
 * element each have a have/get/set/drop group plus a schema-type query, while content has only
 * get, set and a schema-type query.
 */
using System;


namespace quasanix.msparser {
public class ms_quant_correction : ms_xml_IValidatable {
  /// <summary>
  /// Points to the native object as this class sees it. The HandleRef keeps this wrapper reachable
  /// while a native call that uses it runs, and Dispose resets it to zero.
  /// </summary>
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The base gets the pointer after the upcast call, while swigCPtr keeps the original, so each
  /// layer holds its own view of one native object.
  /// </summary>
  internal ms_quant_correction(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_correction_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_correction obj) {
    // A null wrapper maps to a zero handle, so the native call receives a null pointer and nothing
    // fails on this side.
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_correction obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      // The handle is copied before Dispose because Dispose zeroes swigCPtr. Clearing swigCMemOwn
      // first stops Dispose from deleting the object the caller is taking over.
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    // Holding the lock keeps two Dispose calls on this wrapper from both reaching the native
    // delete.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        // The flag is cleared before the delete, so a repeat Dispose, or one after swigRelease,
        // skips deletion. The handle is zeroed either way, so later calls pass a null pointer.
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_correction(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_correction() : this(msparserPINVOKE.new_ms_quant_correction__SWIG_0(), true) {
  }

  public ms_quant_correction(ms_quant_correction src) : this(msparserPINVOKE.new_ms_quant_correction__SWIG_1(ms_quant_correction.getCPtr(src)), true) {
    // A native error raised during the copy is stored as pending and thrown here. A null src
    // reaches the native side as a zero handle.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_correction_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_correction right) {
    msparserPINVOKE.ms_quant_correction_copyFrom(swigCPtr, ms_quant_correction.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_correction_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_correction_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_correction_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveShift() {
    bool ret = msparserPINVOKE.ms_quant_correction_haveShift(swigCPtr);
    return ret;
  }

  public int getShift() {
    int ret = msparserPINVOKE.ms_quant_correction_getShift(swigCPtr);
    return ret;
  }

  public void setShift(int value) {
    msparserPINVOKE.ms_quant_correction_setShift(swigCPtr, value);
  }

  public void dropShift() {
    msparserPINVOKE.ms_quant_correction_dropShift(swigCPtr);
  }

  public string getShiftSchemaType() {
    string ret = msparserPINVOKE.ms_quant_correction_getShiftSchemaType(swigCPtr);
    return ret;
  }

  public bool haveType() {
    bool ret = msparserPINVOKE.ms_quant_correction_haveType(swigCPtr);
    return ret;
  }

  public string getType() {
    string ret = msparserPINVOKE.ms_quant_correction_getType(swigCPtr);
    return ret;
  }

  public void setType(string value) {
    msparserPINVOKE.ms_quant_correction_setType(swigCPtr, value);
  }

  public void dropType() {
    msparserPINVOKE.ms_quant_correction_dropType(swigCPtr);
  }

  public string getTypeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_correction_getTypeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveElement() {
    bool ret = msparserPINVOKE.ms_quant_correction_haveElement(swigCPtr);
    return ret;
  }

  public string getElement() {
    string ret = msparserPINVOKE.ms_quant_correction_getElement(swigCPtr);
    return ret;
  }

  public void setElement(string value) {
    msparserPINVOKE.ms_quant_correction_setElement(swigCPtr, value);
  }

  public void dropElement() {
    msparserPINVOKE.ms_quant_correction_dropElement(swigCPtr);
  }

  public string getElementSchemaType() {
    string ret = msparserPINVOKE.ms_quant_correction_getElementSchemaType(swigCPtr);
    return ret;
  }

  public string getContent() {
    string ret = msparserPINVOKE.ms_quant_correction_getContent(swigCPtr);
    return ret;
  }

  public void setContent(string value) {
    msparserPINVOKE.ms_quant_correction_setContent(swigCPtr, value);
  }

  public string getContentSchemaType() {
    string ret = msparserPINVOKE.ms_quant_correction_getContentSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native ms_quant_file_index object, with each public method forwarding its handle to
 * msparserPINVOKE. Fraction has a have/get/set/drop group, and the integer content has only get
 * and set, each with a schema-type query. The wrapper shares swigCMemOwn with its
 * ms_xml_IValidatable base, and that flag decides whether Dispose deletes the native object.
 * file_index_value_not_set is read once from the native side when the class is first initialized.
 */
using System;


namespace quasanix.msparser {
public class ms_quant_file_index : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  internal ms_quant_file_index(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_file_index_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_file_index obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object over to the caller: the wrapper gives up ownership and is disposed,
  /// but the returned handle still refers to the object. A null wrapper yields a zero handle.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_file_index obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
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
      // Deletion needs both a non-zero handle and ownership. A borrowed object is left alone, and
      // only this wrapper's handle is cleared.
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_file_index(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The new native object is owned by this wrapper, so Dispose will delete it.
  /// </summary>
  public ms_quant_file_index() : this(msparserPINVOKE.new_ms_quant_file_index__SWIG_0(), true) {
  }

  public ms_quant_file_index(ms_quant_file_index src) : this(msparserPINVOKE.new_ms_quant_file_index__SWIG_1(ms_quant_file_index.getCPtr(src)), true) {
    // A native failure during the copy shows up as a pending exception, which is thrown here after
    // the native call returns.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_file_index_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_file_index right) {
    msparserPINVOKE.ms_quant_file_index_copyFrom(swigCPtr, ms_quant_file_index.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_file_index_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_file_index_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_file_index_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveFraction() {
    bool ret = msparserPINVOKE.ms_quant_file_index_haveFraction(swigCPtr);
    return ret;
  }

  public int getFraction() {
    int ret = msparserPINVOKE.ms_quant_file_index_getFraction(swigCPtr);
    return ret;
  }

  public void setFraction(int value) {
    msparserPINVOKE.ms_quant_file_index_setFraction(swigCPtr, value);
  }

  public void dropFraction() {
    msparserPINVOKE.ms_quant_file_index_dropFraction(swigCPtr);
  }

  public string getFractionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_file_index_getFractionSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Content is a plain int with no have or drop pair, so it cannot be marked absent the way
  /// fraction can; compare it with file_index_value_not_set.
  /// </summary>
  public int getContent() {
    int ret = msparserPINVOKE.ms_quant_file_index_getContent(swigCPtr);
    return ret;
  }

  public void setContent(int fileIndex) {
    msparserPINVOKE.ms_quant_file_index_setContent(swigCPtr, fileIndex);
  }

  public string getContentSchemaType() {
    string ret = msparserPINVOKE.ms_quant_file_index_getContentSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The value is fetched from the native side in the static initializer, so it is read once per
  /// process when the type is first used, not on each access.
  /// </summary>
  public readonly static int file_index_value_not_set = msparserPINVOKE.ms_quant_file_index_file_index_value_not_set_get();
}

}

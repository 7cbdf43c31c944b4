/*
 * Wraps a native ms_quant_outliers object in a managed class, sending every call through
 * msparserPINVOKE with the stored handle. A wrapper either adopts an existing native pointer or
 * creates or copies a native object that it then owns. Dispose deletes the native object only
 * while the wrapper owns it, and swigRelease hands that ownership to the caller. Besides reset,
 * copy, schema type and validation, the class exposes one string value, Method, through have, get,
 * set and drop calls plus its schema type.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_outliers : ms_quant_parameters {
  /// <summary>
  /// Handle for this derived type, kept apart from the base class handle, which receives the upcast
  /// pointer; Dispose resets it to zero.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The ownership flag is passed to the base class together with the upcast pointer, while this
  /// class keeps the original pointer for its own native calls.
  /// </summary>
  internal ms_quant_outliers(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_outliers_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_outliers obj) {
    // A null wrapper maps to a zero handle, so the native function receives a null pointer instead
    // of the call failing here.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_quant_outliers obj) {
    if (obj != null) {
      // Clearing the flag before Dispose makes Dispose zero the handle without deleting the native
      // object, so the returned copy of the handle stays usable by its new owner.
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
    // The lock stops two concurrent Dispose calls from both deleting; after the first call the
    // handle is zero, and later calls only reach base.Dispose.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_outliers(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_outliers() : this(msparserPINVOKE.new_ms_quant_outliers__SWIG_0(), true) {
  }

  public ms_quant_outliers(ms_quant_outliers src) : this(msparserPINVOKE.new_ms_quant_outliers__SWIG_1(ms_quant_outliers.getCPtr(src)), true) {
    // The native copy can record an exception instead of throwing across the boundary; it is
    // rethrown here, after the new wrapper already holds ownership of the copy.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_outliers_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_outliers right) {
    msparserPINVOKE.ms_quant_outliers_copyFrom(swigCPtr, ms_quant_outliers.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_outliers_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_outliers_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_outliers_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveMethod() {
    bool ret = msparserPINVOKE.ms_quant_outliers_haveMethod(swigCPtr);
    return ret;
  }

  public string getMethod() {
    string ret = msparserPINVOKE.ms_quant_outliers_getMethod(swigCPtr);
    return ret;
  }

  public void setMethod(string value) {
    msparserPINVOKE.ms_quant_outliers_setMethod(swigCPtr, value);
  }

  public void dropMethod() {
    msparserPINVOKE.ms_quant_outliers_dropMethod(swigCPtr);
  }

  public string getMethodSchemaType() {
    string ret = msparserPINVOKE.ms_quant_outliers_getMethodSchemaType(swigCPtr);
    return ret;
  }

}

}

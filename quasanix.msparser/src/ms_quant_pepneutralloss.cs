/*
 * Wraps a native ms_quant_pepneutralloss object that derives from the ms_quant_composition
 * wrapper, and forwards every call to msparserPINVOKE with the stored handle. Objects made by the
 * public constructors are owned and deleted in Dispose. Adopted pointers are owned only when the
 * internal constructor's flag says so, and swigRelease passes ownership out. Besides reset, copy,
 * schema type and validation, the class exposes one boolean, Required, through have, is, set and
 * drop calls.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_pepneutralloss : ms_quant_composition {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the upcast pointer and the ownership flag; this class keeps the
  /// original pointer for its own native calls.
  /// </summary>
  internal ms_quant_pepneutralloss(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_pepneutralloss_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_pepneutralloss obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a new owner: the flag is cleared before Dispose, so only the handle
  /// is zeroed and the returned copy still points at live memory.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_pepneutralloss obj) {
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

  protected override void Dispose(bool disposing) {
    // Locked so that only one caller can see a non-zero owned handle and delete it; base.Dispose
    // runs even when the handle is already zero.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_pepneutralloss(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_pepneutralloss() : this(msparserPINVOKE.new_ms_quant_pepneutralloss__SWIG_0(), true) {
  }

  public ms_quant_pepneutralloss(ms_quant_pepneutralloss src) : this(msparserPINVOKE.new_ms_quant_pepneutralloss__SWIG_1(ms_quant_pepneutralloss.getCPtr(src)), true) {
    // Rethrows any exception the native copy recorded; the wrapper already owns the copy by this
    // point.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_pepneutralloss_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_pepneutralloss right) {
    msparserPINVOKE.ms_quant_pepneutralloss_copyFrom(swigCPtr, ms_quant_pepneutralloss.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_pepneutralloss_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    // The schema's handle is passed to native code, with a null schema reaching it as a zero
    // handle, and the native result comes back as a managed string.
    string ret = msparserPINVOKE.ms_quant_pepneutralloss_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_pepneutralloss_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// haveRequired and isRequired call separate native functions; neither result is derived from the
  /// other in this class.
  /// </summary>
  public bool haveRequired() {
    bool ret = msparserPINVOKE.ms_quant_pepneutralloss_haveRequired(swigCPtr);
    return ret;
  }

  public bool isRequired() {
    bool ret = msparserPINVOKE.ms_quant_pepneutralloss_isRequired(swigCPtr);
    return ret;
  }

  public void setRequired(bool required) {
    msparserPINVOKE.ms_quant_pepneutralloss_setRequired(swigCPtr, required);
  }

  public void dropRequired() {
    msparserPINVOKE.ms_quant_pepneutralloss_dropRequired(swigCPtr);
  }

  public string getRequiredSchemaType() {
    string ret = msparserPINVOKE.ms_quant_pepneutralloss_getRequiredSchemaType(swigCPtr);
    return ret;
  }

}

}

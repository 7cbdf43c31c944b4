/*
 * Wraps a native averaging-results object in a managed class, and each getter forwards to
 * msparserPINVOKE with the pointer held in swigCPtr. The object either comes from a constructor
 * that allocates a new native object, which the wrapper then owns, or from adopting an existing
 * pointer with an ownership flag the caller chooses. Dispose frees the native object only when the
 * wrapper owns it.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

 public class ms_ms1quant_average_results : ms_handle {
  /// <summary>
  /// Pointer to this derived type's native object. The base class is given the upcast pointer
  /// instead, so this one is kept for the calls made here, and Dispose sets it to zero.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_ms1quant_average_results(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_average_results_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_average_results obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller. It throws if this wrapper doesn't own the memory;
  /// otherwise it clears the flag before Dispose, so Dispose only zeroes the handle, and it returns
  /// the pointer, which stays valid.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quant_average_results obj) {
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
  /// The ownership flag is cleared before the native delete, so a repeated Dispose, or one that
  /// follows swigRelease, deletes nothing.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_average_results(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_ms1quant_average_results() : this(msparserPINVOKE.new_ms_ms1quant_average_results__SWIG_0(), true) {
  }

  public ms_ms1quant_average_results(SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body body) : this(msparserPINVOKE.new_ms_ms1quant_average_results__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getReferenceHitId() {
    int ret = msparserPINVOKE.ms_ms1quant_average_results_getReferenceHitId(swigCPtr);
    return ret;
  }

  public int getReferenceMemberNumber() {
    int ret = msparserPINVOKE.ms_ms1quant_average_results_getReferenceMemberNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native result is passed back unchanged as an int rather than converted to bool.
  /// </summary>
  public int isReferenceUserSelected() {
    int ret = msparserPINVOKE.ms_ms1quant_average_results_isReferenceUserSelected(swigCPtr);
    return ret;
  }

}

}

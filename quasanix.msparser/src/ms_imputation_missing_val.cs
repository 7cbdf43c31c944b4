/*
 * Wraps a native imputation value that pairs a missing flag with a double, keeping the native
 * pointer in a HandleRef and forwarding every accessor to msparserPINVOKE. Native memory is freed
 * by Dispose or the finalizer, and only when this wrapper owns it.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_missing_val : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_imputation_missing_val(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_imputation_missing_val obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object over to the caller. The flag is cleared before Dispose, so Dispose
  /// skips the native delete and only zeroes this wrapper's handle, while the returned HandleRef
  /// keeps the original pointer. A wrapper that does not own its memory throws instead.
  /// </summary>
  internal static HandleRef swigRelease(ms_imputation_missing_val obj) {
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

  ~ms_imputation_missing_val() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock and the zero-handle test make a second call do nothing, so the native delete runs at
  /// most once even if Dispose and the finalizer both get here.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_missing_val(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_imputation_missing_val() : this(msparserPINVOKE.new_ms_imputation_missing_val__SWIG_0(), true) {
  }

  public ms_imputation_missing_val(bool isMissing, double val) : this(msparserPINVOKE.new_ms_imputation_missing_val__SWIG_1(isMissing, val), true) {
  }

  public bool isMissing() {
    bool ret = msparserPINVOKE.ms_imputation_missing_val_isMissing(swigCPtr);
    return ret;
  }

  public void setMissing() {
    msparserPINVOKE.ms_imputation_missing_val_setMissing(swigCPtr);
  }

  public double getVal() {
    double ret = msparserPINVOKE.ms_imputation_missing_val_getVal(swigCPtr);
    return ret;
  }

  public void setVal(double val) {
    msparserPINVOKE.ms_imputation_missing_val_setVal(swigCPtr, val);
  }

}

}

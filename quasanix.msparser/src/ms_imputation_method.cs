/*
 * Base wrapper for the imputation method variants, which are the kind of object the ms_imputation
 * constructors take. It exposes the data with missing values and a virtual impute that each
 * variant overrides with its own native entry point.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/**
 * Base class for an imputation method.
 */
public class ms_imputation_method : ms_errors {
  private HandleRef swigCPtr;

  internal ms_imputation_method(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_method_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation_method obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static new HandleRef swigRelease(ms_imputation_method obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Each derived Dispose runs first and clears the shared flag, so this deletes only when an
  /// object was created as a plain method.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_method(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public VecVecMissingValue getDataWithMissing() {
    // Wrapped as non-owning, so disposing the returned object never frees the native vector it
    // refers to.
    VecVecMissingValue ret = new VecVecMissingValue(msparserPINVOKE.ms_imputation_method_getDataWithMissing(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Virtual so that calls through this type reach the variant's own native impute. The result is
  /// owned by the caller.
  /// </summary>
  public virtual VecVecdouble impute() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_method_impute(swigCPtr), true);
    return ret;
  }

}
}

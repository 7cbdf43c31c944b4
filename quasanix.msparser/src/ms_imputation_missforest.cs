/*
 * Imputation method variant that adds no settings of its own: it is created with the default
 * constructor and then used through impute. It shares the handle and ownership scheme of the other
 * method variants.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_missforest : ms_imputation_method {
  private HandleRef swigCPtr;

  internal ms_imputation_missforest(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_missforest_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation_missforest obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static new HandleRef swigRelease(ms_imputation_missforest obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Clearing the flag before base.Dispose prevents a second native delete through the base handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_missforest(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  /// <summary>
  /// Overrides the base virtual. The returned vector is wrapped as owned, so disposing it frees the
  /// native result.
  /// </summary>
  public override VecVecdouble impute() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_missforest_impute(swigCPtr), true);
    return ret;
  }

  /**
   * Default constructor.
   */
  public ms_imputation_missforest() : this(msparserPINVOKE.new_ms_imputation_missforest(), true) {
  }

}
}

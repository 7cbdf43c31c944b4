/*
 * Imputation method variant holding a single double that is read and set through native calls,
 * with its own impute. It uses the same two-level handle scheme as the other method variants: the
 * base receives the upcast pointer and this class keeps the derived one.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_fixed_value : ms_imputation_method {
  private HandleRef swigCPtr;

  internal ms_imputation_fixed_value(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_fixed_value_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation_fixed_value obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static new HandleRef swigRelease(ms_imputation_fixed_value obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Clearing the inherited flag before base.Dispose stops the base from deleting the object a
  /// second time.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_fixed_value(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public double getFixedValue() {
    double ret = msparserPINVOKE.ms_imputation_fixed_value_getFixedValue(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The value goes straight to native code with no range or NaN check on the managed side.
  /// </summary>
  public void setFixedValue(double fixedValueIn) {
    msparserPINVOKE.ms_imputation_fixed_value_setFixedValue(swigCPtr, fixedValueIn);
  }

  /// <summary>
  /// Reached through the base virtual as well. The returned vector is owned by the caller.
  /// </summary>
  public override VecVecdouble impute() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_fixed_value_impute(swigCPtr), true);
    return ret;
  }

  /**
   * Default constructor.
   */
  public ms_imputation_fixed_value() : this(msparserPINVOKE.new_ms_imputation_fixed_value(), true) {
  }

}
}

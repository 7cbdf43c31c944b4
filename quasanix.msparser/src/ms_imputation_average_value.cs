/*
 * Imputation method variant whose native object carries a vector of average values and supplies
 * its own impute. The constructor passes the upcast pointer to the base class, so both levels hold
 * a handle into one native object, and this class keeps the derived pointer for its own calls.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_average_value : ms_imputation_method {
  private HandleRef swigCPtr;

  internal ms_imputation_average_value(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_average_value_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation_average_value obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static new HandleRef swigRelease(ms_imputation_average_value obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Deletes through the derived pointer and clears the inherited ownership flag before calling the
  /// base. The base then only zeroes its own handle and never deletes the same object again.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_average_value(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public vectord getAverageValues() {
    // The result is an owning wrapper, so disposing it frees that native vector.
    vectord ret = new vectord(msparserPINVOKE.ms_imputation_average_value_getAverageValues(swigCPtr), true);
    return ret;
  }

  public void setAverageValues(vectord averageValuesIn) {
    msparserPINVOKE.ms_imputation_average_value_setAverageValues(swigCPtr, vectord.getCPtr(averageValuesIn));
    // Any exception raised natively while storing the vector is rethrown here.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overrides the base virtual, so a caller holding an ms_imputation_method reference reaches this
  /// native impute. The caller owns the returned vector.
  /// </summary>
  public override VecVecdouble impute() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_average_value_impute(swigCPtr), true);
    return ret;
  }

  /**
   * Default constructor.
   */
  public ms_imputation_average_value() : this(msparserPINVOKE.new_ms_imputation_average_value(), true) {
  }

}
}

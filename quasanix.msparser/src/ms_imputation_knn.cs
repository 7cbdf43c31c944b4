/*
 * Imputation method variant with two native settings, an integer neighbour count and a
 * weighted-average switch, plus its own impute. Settings are meant to be set before impute is
 * called. Like its siblings, it passes the upcast pointer to the base and keeps the derived
 * pointer for these calls.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_knn : ms_imputation_method {
  private HandleRef swigCPtr;

  internal ms_imputation_knn(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_knn_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation_knn obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static new HandleRef swigRelease(ms_imputation_knn obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Deletes via the derived pointer if owned and clears the shared flag, so base.Dispose only
  /// zeroes its own handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_knn(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public int getKnnNumNeighbours() {
    int ret = msparserPINVOKE.ms_imputation_knn_getKnnNumNeighbours(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Passed through unchanged; zero or negative counts are not rejected on the managed side.
  /// </summary>
  public void setKnnNumNeighbours(int knnNumNeighboursIn) {
    msparserPINVOKE.ms_imputation_knn_setKnnNumNeighbours(swigCPtr, knnNumNeighboursIn);
  }

  public bool getKnnUseWeightedAverage() {
    bool ret = msparserPINVOKE.ms_imputation_knn_getKnnUseWeightedAverage(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Stored natively and read back by getKnnUseWeightedAverage.
  /// </summary>
  public void setKnnUseWeightedAverage(bool knnUseWeightedAverageIn) {
    msparserPINVOKE.ms_imputation_knn_setKnnUseWeightedAverage(swigCPtr, knnUseWeightedAverageIn);
  }

  /// <summary>
  /// Overrides the base virtual, so ms_imputation_method references dispatch here. The caller owns
  /// the result.
  /// </summary>
  public override VecVecdouble impute() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_knn_impute(swigCPtr), true);
    return ret;
  }

  /**
   * Default constructor.
   */
  public ms_imputation_knn() : this(msparserPINVOKE.new_ms_imputation_knn(), true) {
  }

}
}

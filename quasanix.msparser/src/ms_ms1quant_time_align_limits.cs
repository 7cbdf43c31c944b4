/*
 * Wraps a native limits record of retention-time and MZ bounds, query counts and bin numbers.
 * Instances are either created empty here or returned owned by
 * ms_ms1quant_time_align.getCombinedLimits. Each getter and setter forwards straight to a native
 * accessor, with no managed state and no pending-exception check. Ownership follows the same
 * swigCMemOwn rules as the time-align wrapper.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_time_align_limits : ms_handle {
  private HandleRef swigCPtr;

  /// <summary>
  /// Stores the unconverted pointer for this class's own calls and passes the upcast pointer to the
  /// base class.
  /// </summary>
  internal ms_ms1quant_time_align_limits(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_time_align_limits_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_time_align_limits obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// A wrapper that does not own its native record throws before changing anything. Otherwise
  /// Dispose runs with the flag already cleared, so the record survives and its pointer is returned
  /// for the native side to own.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quant_time_align_limits obj) {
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
  /// Deletes the native record only when this wrapper owns it, then zeroes the handle so later
  /// calls here skip the delete.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_time_align_limits(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a new native record owned by this wrapper. Its starting field values come from the
  /// native constructor.
  /// </summary>
  public ms_ms1quant_time_align_limits() : this(msparserPINVOKE.new_ms_ms1quant_time_align_limits(), true) {
  }

  /// <summary>
  /// The RT and MZ bounds are doubles read and written one field at a time. Setting a minimum does
  /// not check it against the matching maximum here.
  /// </summary>
  public double getMinRT() {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getMinRT(swigCPtr);
    return ret;
  }

  public void setMinRT(double value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMinRT(swigCPtr, value);
  }

  public double getMaxRT() {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getMaxRT(swigCPtr);
    return ret;
  }

  public void setMaxRT(double value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMaxRT(swigCPtr, value);
  }

  public double getMinMZ() {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getMinMZ(swigCPtr);
    return ret;
  }

  public void setMinMZ(double value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMinMZ(swigCPtr, value);
  }

  public double getMaxMZ() {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getMaxMZ(swigCPtr);
    return ret;
  }

  public void setMaxMZ(double value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMaxMZ(swigCPtr, value);
  }

  /// <summary>
  /// The query counts are plain ints stored on the native record without any range check on this
  /// side.
  /// </summary>
  public int getNumQueries() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getNumQueries(swigCPtr);
    return ret;
  }

  public void setNumQueries(int value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setNumQueries(swigCPtr, value);
  }

  public int getNumQueriesAboveThreshold() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getNumQueriesAboveThreshold(swigCPtr);
    return ret;
  }

  public void setNumQueriesAboveThreshold(int value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setNumQueriesAboveThreshold(swigCPtr, value);
  }

  /// <summary>
  /// Returns an int from its own native accessor, separate from the double returned by getMinRT.
  /// </summary>
  public int getCombinedMinRT() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getCombinedMinRT(swigCPtr);
    return ret;
  }

  public void setMinBinNum(int value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMinBinNum(swigCPtr, value);
  }

  public int getCombinedMaxRT() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getCombinedMaxRT(swigCPtr);
    return ret;
  }

  public void setMaxBinNum(int value) {
    msparserPINVOKE.ms_ms1quant_time_align_limits_setMaxBinNum(swigCPtr, value);
  }

  public int getCombinedMinBinNum() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getCombinedMinBinNum(swigCPtr);
    return ret;
  }

  public int getCombinedMaxBinNum() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_limits_getCombinedMaxBinNum(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Read once through P/Invoke when the class's static fields are initialised. The value then
  /// stays fixed for the loaded type, and later reads make no native call.
  /// </summary>
  public static readonly int combinedRTinterval = msparserPINVOKE.ms_ms1quant_time_align_limits_combinedRTinterval_get();
}

}

/*
 * Wraps a native MS1 quantitation match range that is created from and extended by scanId and rt
 * pairs. Reads return two values at once through out parameters. Ownership and disposal follow the
 * same handle pattern as the other match wrappers.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_match_range : ms_handle {
  private HandleRef swigCPtr;

  internal ms_ms1quant_match_range(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_match_range_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_match_range obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws for a wrapper that does not own its memory. Otherwise it clears the flag before
  /// Dispose, so the native range survives and its pointer is returned to the caller.
  /// </summary>
  internal new static HandleRef swigRelease(ms_ms1quant_match_range obj) {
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
  /// Deletes the native range only while owned, under lock(this); zeroing the handle makes a second
  /// call a no-op apart from the base Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_match_range(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_ms1quant_match_range() : this(msparserPINVOKE.new_ms_ms1quant_match_range__SWIG_0(), true) {
  }

  public ms_ms1quant_match_range(SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body body) : this(msparserPINVOKE.new_ms_ms1quant_match_range__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_ms1quant_match_range(int scanId, double rt) : this(msparserPINVOKE.new_ms_ms1quant_match_range__SWIG_2(scanId, rt), true) {
  }

  /// <summary>
  /// Takes the same scanId and rt pair as the two-argument constructor and changes the native range
  /// in place.
  /// </summary>
  public void extend(int scanId, double rt) {
    msparserPINVOKE.ms_ms1quant_match_range_extend(swigCPtr, scanId, rt);
  }

  /// <summary>
  /// One native call writes both doubles, so the caller needs two variables, e.g. getRt(out double
  /// a, out double b).
  /// </summary>
  public void getRt(out double OUTPUT, out double arg1) {
    msparserPINVOKE.ms_ms1quant_match_range_getRt(swigCPtr, out OUTPUT, out arg1);
  }

  public void getScan(out int OUTPUT, out int arg1) {
    msparserPINVOKE.ms_ms1quant_match_range_getScan(swigCPtr, out OUTPUT, out arg1);
  }

}

}

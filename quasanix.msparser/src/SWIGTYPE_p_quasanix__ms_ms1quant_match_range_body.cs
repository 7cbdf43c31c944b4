/*
 * Wraps a native pointer to an ms1quant match range body; the HandleRef is its only state and is
 * set once, at construction.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body {
  private HandleRef swigCPtr;

  /// <summary>
  /// The wrapper neither owns nor frees the native memory, because this class has no Dispose and no
  /// finalizer.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_match_range_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

/*
 * Holds a native pointer to an ms1quant match ratio body as an opaque HandleRef that native calls
 * receive unchanged.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  /// <summary>
  /// Returns the stored handle, or HandleRef(null, IntPtr.Zero) for a null wrapper, so the native
  /// side then receives a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

/*
 * Keeps a native pointer to an ms1quant match body in a HandleRef so it can be passed back to
 * native functions; no member reads it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_match_body {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_ms1quant_match_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_match_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  /// <summary>
  /// A null argument yields a zero handle, so null can stand for a null native pointer.
  /// </summary>
  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_match_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_match_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

/*
 * Opaque holder for a native ms1quant charge state body pointer; callers get it back as a
 * HandleRef through getCPtr or swigRelease.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body {
  private HandleRef swigCPtr;

  /// <summary>
  /// Storing this in the HandleRef keeps the wrapper alive for the length of any native call that
  /// receives the handle.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

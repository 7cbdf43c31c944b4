/*
 * Wraps a native pointer to an ms1quant average results body in a HandleRef so it can be handed to
 * native functions without managed access to its fields.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns the stored handle without giving up anything, exactly as getCPtr does; a null wrapper
  /// gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_average_results_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

/*
 * Stores a native pointer to an ms1quant match component body as an opaque handle; getCPtr and
 * swigRelease both return that handle.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Leaves the handle at zero, and because swigCPtr is private, a subclass built this way keeps a
  /// zero pointer.
  /// </summary>
  protected SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

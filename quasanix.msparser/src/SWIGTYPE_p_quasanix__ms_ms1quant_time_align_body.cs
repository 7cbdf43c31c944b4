/*
 * Keeps a native pointer to an ms1quant time align body in a HandleRef; managed code can hold it
 * but has no way to read the body.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body {
  private HandleRef swigCPtr;

  /// <summary>
  /// This constructor and both static helpers are internal, so only code in the same assembly can
  /// create or unwrap these handles.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

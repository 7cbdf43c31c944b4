/*
 * Keeps a native pointer to a fitexy result body as an opaque handle; managed code can hold it and
 * pass it on, but no member reads it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_fitexy_result_body {
  private HandleRef swigCPtr;

  /// <summary>
  /// The pointer is stored as given, and the wrapper neither owns nor frees the native memory.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_fitexy_result_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_fitexy_result_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_fitexy_result_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_fitexy_result_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

/*
 * Carries a native pointer to a QUANT_COMPONENT_STATUS value as an opaque handle for passing
 * between native calls.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS {
  private HandleRef swigCPtr;

  /// <summary>
  /// The wrapper only records the pointer; it does not own, copy or free the native value, and it
  /// has no Dispose.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

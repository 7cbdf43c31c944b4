/*
 * Opaque wrapper around a native pointer to a msg_sev value; it stores the pointer and returns it
 * as a HandleRef when asked.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_log__msg_sev {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_log__msg_sev(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_log__msg_sev() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  /// <summary>
  /// For example, getCPtr(null) gives HandleRef(null, IntPtr.Zero), so the native side receives a
  /// null pointer.
  /// </summary>
  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_log__msg_sev obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_log__msg_sev obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

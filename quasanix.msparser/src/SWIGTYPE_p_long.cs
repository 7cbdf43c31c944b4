/*
 * Opaque holder for a native long pointer; getCPtr and swigRelease both return the stored handle,
 * or a zero one for null.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_long {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_long(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_long() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  /// <summary>
  /// Only code in the same assembly can call this, because it is internal, as is the pointer-taking
  /// constructor.
  /// </summary>
  internal static HandleRef getCPtr(SWIGTYPE_p_long obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_long obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

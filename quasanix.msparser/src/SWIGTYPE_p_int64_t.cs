/*
 * Stores a native pointer to an int64_t in a HandleRef so other wrappers can pass it to native
 * functions unchanged.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_int64_t {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_int64_t(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_int64_t() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  /// <summary>
  /// A null argument yields a handle with a zero pointer and no wrapper object.
  /// </summary>
  internal static HandleRef getCPtr(SWIGTYPE_p_int64_t obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_int64_t obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

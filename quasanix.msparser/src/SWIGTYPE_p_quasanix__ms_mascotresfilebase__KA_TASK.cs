/*
 * Stores a native pointer to a KA_TASK value in a HandleRef; the class has no accessors, so the
 * value can only be passed back to native code.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// This constructor leaves a zero handle, and because swigCPtr is private, a subclass cannot set
  /// it later.
  /// </summary>
  protected SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

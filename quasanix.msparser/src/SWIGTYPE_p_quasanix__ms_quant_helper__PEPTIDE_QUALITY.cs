/*
 * Carries a native pointer to a PEPTIDE_QUALITY value as an opaque handle, passed back to native
 * code through getCPtr or swigRelease.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY {
  private HandleRef swigCPtr;

  /// <summary>
  /// Passing this as the HandleRef wrapper keeps this object alive while a native call holds the
  /// handle.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

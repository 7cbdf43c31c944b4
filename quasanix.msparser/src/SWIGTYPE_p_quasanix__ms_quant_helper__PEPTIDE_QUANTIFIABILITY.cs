/*
 * Stores a native pointer to a PEPTIDE_QUANTIFIABILITY value and does nothing with it except
 * return it as a HandleRef.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Unlike ms_zip.swigRelease, this neither checks ownership nor disposes anything; a null wrapper
  /// gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

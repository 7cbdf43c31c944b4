/*
 * Opaque wrapper for a native pointer to an ms1quant peptide status body, kept so it can be passed
 * between native functions.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Release does not transfer ownership here: the handle comes back exactly as getCPtr returns it,
  /// with no ownership check and nothing disposed.
  /// </summary>
  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

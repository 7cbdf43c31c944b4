/*
 * Holds a native pointer to an UploadResponseCode as a HandleRef so it can pass between native
 * calls without being read in managed code.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode {
  private HandleRef swigCPtr;

  /// <summary>
  /// Tying the HandleRef to this keeps the wrapper from being collected while a native call is
  /// using the pointer.
  /// </summary>
  internal SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

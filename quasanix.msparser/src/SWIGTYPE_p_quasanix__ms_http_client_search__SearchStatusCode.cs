/*
 * Wraps a native pointer to a SearchStatusCode value as an opaque HandleRef, which native calls
 * receive through getCPtr or swigRelease.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode {
  private HandleRef swigCPtr;

  internal SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode(IntPtr cPtr, bool futureUse) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  protected SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode() {
    swigCPtr = new HandleRef(null, IntPtr.Zero);
  }

  internal static HandleRef getCPtr(SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Unlike ms_zip.swigRelease, this changes nothing: it returns the same handle as getCPtr, or a
  /// zero handle when obj is null.
  /// </summary>
  internal static HandleRef swigRelease(SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
}

}

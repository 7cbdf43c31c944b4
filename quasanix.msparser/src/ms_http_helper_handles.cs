/*
 * Wraps a native set of request handles that ms_http_helper.httpPostFile takes by handle. Through
 * msparserPINVOKE it reads and writes request data and closes the handles. Ownership and disposal
 * follow swigCMemOwn, as in the other ms_errors wrappers.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_http_helper_handles : ms_errors {
  private HandleRef swigCPtr;

  internal ms_http_helper_handles(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_http_helper_handles_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_helper_handles obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_helper_handles obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_helper_handles(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The parameterless constructor checks no pending native exception, unlike the copy constructor
  /// below.
  /// </summary>
  public ms_http_helper_handles() : this(msparserPINVOKE.new_ms_http_helper_handles__SWIG_0(), true) {
  }

  public ms_http_helper_handles(ms_http_helper_handles arg0) : this(msparserPINVOKE.new_ms_http_helper_handles__SWIG_1(ms_http_helper_handles.getCPtr(arg0)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns two outputs besides the bool result: a bool through OUTPUT and a string through arg1.
  /// </summary>
  public bool getRequestData(out bool OUTPUT, out string arg1) {
    bool b = msparserPINVOKE.ms_http_helper_handles_getRequestData(swigCPtr, out OUTPUT, out arg1);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public void setRequestData(string strResult) {
    msparserPINVOKE.ms_http_helper_handles_setRequestData(swigCPtr, strResult);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Closing the handles does not dispose this wrapper; the native object remains until Dispose.
  /// </summary>
  public bool closeHandles() {
    bool ret = msparserPINVOKE.ms_http_helper_handles_closeHandles(swigCPtr);
    return ret;
  }

}

}

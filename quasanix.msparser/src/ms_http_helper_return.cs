/*
 * Wraps a native status object that reports whether an HTTP helper operation succeeded, and
 * otherwise whether it was aborted by the user or failed with a system, HTTP or unspecified error.
 * Each instance holds a handle to the native object and a flag saying whether this wrapper must
 * delete it. The static factories build owned instances, and every getter passes the handle
 * straight to its native entry point. Dispose, the finalizer and swigRelease all end in
 * Dispose(bool), so the native object is deleted at most once.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/**
 * Used to return status information from methods of ms_http_helper
 */
public class ms_http_helper_return : IDisposable {
  /// <summary>
  /// Native pointer. It is reset to a zero handle on disposal, so any later getter call passes a
  /// zero handle to native code.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper is responsible for deleting the native object. It is cleared before
  /// deletion or release, so neither can happen twice.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_http_helper_return(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_helper_return obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller. The flag is cleared first, so the Dispose call only zeroes this
  /// wrapper's handle, and the pointer saved beforehand is returned. It throws if this wrapper
  /// never owned the memory, and a null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_http_helper_return obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  ~ms_http_helper_return() {
    Dispose(false);
  }

  /**
   * Frees up any memory.
   */
  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serialises Dispose with the finalizer, and the zero-handle check turns a second
    // call into a no-op.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_helper_return(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }
  /// <summary>
  /// Values come from casting the native integer, so these members must keep their implicit values
  /// 0 to 4.
  /// </summary>
  public enum ErrorTypeCode {
    ERR_NONE, 
    ERR_ABORTEDBYUSER, 
    ERR_SYSTEM, 
    ERR_HTTP, 
    ERR_UNSPECIFIED
  }

  /// <summary>
  /// Shares its name with the parameterless instance getter further down. The two differ by
  /// signature and bind to separate native entry points.
  /// </summary>
  public static ms_http_helper_return systemError(int systemError) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_return_systemError__SWIG_0(systemError), true);
    return ret;
  }

  public static ms_http_helper_return httpError(int httpStatusCode, string errorText) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_return_httpError(httpStatusCode, errorText), true);
    // Only this factory passes a string, and any exception raised natively during the call is
    // rethrown here before a wrapper is returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static ms_http_helper_return unspecifiedError() {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_return_unspecifiedError(), true);
    return ret;
  }

  public static ms_http_helper_return abortedByUser() {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_return_abortedByUser(), true);
    return ret;
  }

  public bool isOk() {
    bool ret = msparserPINVOKE.ms_http_helper_return_isOk(swigCPtr);
    return ret;
  }

  public ErrorTypeCode getErrorType() {
    ErrorTypeCode ret = (ErrorTypeCode)msparserPINVOKE.ms_http_helper_return_getErrorType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Alias of getErrorType with its own native entry point; the other unprefixed getters follow the
  /// same pattern.
  /// </summary>
  public ErrorTypeCode errorType() {
    ErrorTypeCode ret = (ErrorTypeCode)msparserPINVOKE.ms_http_helper_return_errorType(swigCPtr);
    return ret;
  }

  public int getSystemError() {
    int ret = msparserPINVOKE.ms_http_helper_return_getSystemError(swigCPtr);
    return ret;
  }

  public int systemError() {
    int ret = msparserPINVOKE.ms_http_helper_return_systemError__SWIG_1(swigCPtr);
    return ret;
  }

  public int getHttpStatusCode() {
    int ret = msparserPINVOKE.ms_http_helper_return_getHttpStatusCode(swigCPtr);
    return ret;
  }

  public int httpStatusCode() {
    int ret = msparserPINVOKE.ms_http_helper_return_httpStatusCode(swigCPtr);
    return ret;
  }

  public string getErrorText() {
    string ret = msparserPINVOKE.ms_http_helper_return_getErrorText(swigCPtr);
    return ret;
  }

  public string errorText() {
    string ret = msparserPINVOKE.ms_http_helper_return_errorText(swigCPtr);
    return ret;
  }

  /**
   * Default constructor.
   */
  public ms_http_helper_return() : this(msparserPINVOKE.new_ms_http_helper_return(), true) {
  }

}
}

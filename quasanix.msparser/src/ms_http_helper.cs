/*
 * Wraps a native HTTP helper built from a base URL and connection settings. It exposes string GET,
 * file POST, file GET, header fetches and buffered reads through msparserPINVOKE. Request methods
 * return a new ms_http_helper_return that owns its native result, and string results come back
 * through out parameters. httpBufferedOpen, httpBufferedGetString and httpBufferedClose keep no
 * state in this wrapper; each forwards to the same native helper. Session objects take an instance
 * of this class as their connection.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_http_helper : ms_errors {
  private HandleRef swigCPtr;

  internal ms_http_helper(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_http_helper_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_helper obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_helper obj) {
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
          msparserPINVOKE.delete_ms_http_helper(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Static, so no native helper instance is involved, and no pending exception is checked
  /// afterwards.
  /// </summary>
  public static void yieldToCom() {
    msparserPINVOKE.ms_http_helper_yieldToCom();
  }

  /// <summary>
  /// The three vectors go by handle, so the native call works on the caller's own native vectors.
  /// </summary>
  public bool getProxyConfig(VectorString proxyServers, VectorString proxyUsernames, VectorString proxyPasswords) {
    bool b = msparserPINVOKE.ms_http_helper_getProxyConfig(swigCPtr, VectorString.getCPtr(proxyServers), VectorString.getCPtr(proxyUsernames), VectorString.getCPtr(proxyPasswords));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public void copyFrom(ms_http_helper right) {
    msparserPINVOKE.ms_http_helper_copyFrom(swigCPtr, ms_http_helper.getCPtr(right));
  }

  /// <summary>
  /// The new wrapper owns its native helper; a null settings object reaches native code as a null
  /// pointer.
  /// </summary>
  public ms_http_helper(string baseUrl, ms_connection_settings settings) : this(msparserPINVOKE.new_ms_http_helper(baseUrl, ms_connection_settings.getCPtr(settings)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string baseUrl() {
    string ret = msparserPINVOKE.ms_http_helper_baseUrl(swigCPtr);
    return ret;
  }

  public ms_connection_settings connectionSettings() {
    // The returned wrapper is created with ownership false, so disposing it never deletes the
    // native settings object.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_http_helper_connectionSettings(swigCPtr), false);
    return ret;
  }

  public ms_http_helper_return httpGetString(string action, out string OUTPUT) {
    // The result wrapper is created as owner of its native object, so disposing it deletes that
    // result; OUTPUT receives the string from the native call.
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpGetString(swigCPtr, action, out OUTPUT), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// handles and progress go by handle, so null for either passes a null pointer to the native
  /// post.
  /// </summary>
  public ms_http_helper_return httpPostFile(string action, string httpHeader, string prologue, string filename, string epilogue, ms_http_helper_handles handles, ms_http_helper_progress progress) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpPostFile(swigCPtr, action, httpHeader, prologue, filename, epilogue, ms_http_helper_handles.getCPtr(handles), ms_http_helper_progress.getCPtr(progress)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// fileMode is passed as its int value, 0 for FM_binary and 1 for FM_text; the overload below
  /// omits it.
  /// </summary>
  public ms_http_helper_return httpGetFile(string action, string filename, ms_http_helper_progress progress, FileMode fileMode) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpGetFile__SWIG_0(swigCPtr, action, filename, ms_http_helper_progress.getCPtr(progress), (int)fileMode), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_http_helper_return httpGetFile(string action, string filename, ms_http_helper_progress progress) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpGetFile__SWIG_1(swigCPtr, action, filename, ms_http_helper_progress.getCPtr(progress)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_http_helper_return httpBufferedOpen(string action) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpBufferedOpen(swigCPtr, action), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// requiredSize is unsigned, so negative sizes cannot be expressed here.
  /// </summary>
  public ms_http_helper_return httpBufferedGetString(out string OUTPUT, uint requiredSize) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpBufferedGetString(swigCPtr, out OUTPUT, requiredSize), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_http_helper_return httpGetHeader(string action, out string OUTPUT) {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpGetHeader(swigCPtr, action, out OUTPUT), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Unlike the other request methods, this one returns without checking for a pending native
  /// exception.
  /// </summary>
  public ms_http_helper_return httpBufferedClose() {
    ms_http_helper_return ret = new ms_http_helper_return(msparserPINVOKE.ms_http_helper_httpBufferedClose(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Static: needs no helper instance and works only on the two strings given.
  /// </summary>
  public static string getHeaderValue(string name, string header) {
    string ret = msparserPINVOKE.ms_http_helper_getHeaderValue(name, header);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// FM_binary is 0 and FM_text is 1; inside this class the name FileMode refers to this nested
  /// enum.
  /// </summary>
  public enum FileMode {
    FM_binary,
    FM_text
  }

}

}

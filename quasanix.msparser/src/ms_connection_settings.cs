/*
 * Wraps a native connection-settings object behind a HandleRef and forwards every getter and
 * setter to a matching msparserPINVOKE entry point, so the managed object holds no setting values
 * of its own. Ownership is tracked by swigCMemOwn: an owning wrapper deletes the native object
 * once, on Dispose or finalization, and swigRelease hands that duty to another owner. Most calls
 * that take strings check SWIGPendingException afterwards and rethrow any error the native side
 * recorded. Enum values cross the boundary as their int positions.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;

public class ms_connection_settings : IDisposable {
  /// <summary>
  /// Pairs the native pointer with this wrapper, so the garbage collector cannot finalize the
  /// wrapper and delete the native object while a native call using this handle is still running.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// When true, Dispose deletes the native object; when false the pointer is borrowed and is only
  /// forgotten on Dispose.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_connection_settings(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper yields a zero handle instead of throwing, so a null argument reaches native
  /// code as a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(ms_connection_settings obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Clears the flag before calling Dispose, so Dispose only zeroes the handle and does not delete;
  /// the saved handle is returned for the new owner. A non-owning wrapper throws because it has
  /// nothing to give away, and null gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_connection_settings obj) {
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

  /// <summary>
  /// Runs only when Dispose was never called, since Dispose suppresses finalization.
  /// </summary>
  ~ms_connection_settings() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// A second call finds a zero handle and does nothing, and swigCMemOwn is cleared before the
  /// delete, so the native delete runs at most once. The lock keeps an explicit Dispose and another
  /// thread's Dispose from both reaching the delete.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_connection_settings(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Both public constructors create a new native object and own it, so each instance must be
  /// disposed or finalized to free it.
  /// </summary>
  public ms_connection_settings() : this(msparserPINVOKE.new_ms_connection_settings__SWIG_0(), true) {
  }

  public ms_connection_settings(string sessionID, string proxyServer, string proxyUserName, string proxyUserPassword) : this(msparserPINVOKE.new_ms_connection_settings__SWIG_1(sessionID, proxyServer, proxyUserName, proxyUserPassword), true) {
    // Any error the native constructor recorded while taking the four strings is rethrown here,
    // before the constructor returns.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_connection_settings_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Copies into this object's native state; this wrapper's handle and ownership stay as they were.
  /// </summary>
  public void copyFrom(ms_connection_settings right) {
    msparserPINVOKE.ms_connection_settings_copyFrom(swigCPtr, ms_connection_settings.getCPtr(right));
  }

  public void setSessionID(string sessionID) {
    msparserPINVOKE.ms_connection_settings_setSessionID(swigCPtr, sessionID);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The enum goes across as its int position, so the order of PROXY_TYPE members must match the
  /// native numbering; PROXY_TYPE_SPECIFY is sent as 2.
  /// </summary>
  public void setProxyServerType(ms_connection_settings.PROXY_TYPE proxyType) {
    msparserPINVOKE.ms_connection_settings_setProxyServerType(swigCPtr, (int)proxyType);
  }

  public ms_connection_settings.PROXY_TYPE getProxyServerType() {
    // The native int is cast back with no range check, so a value outside 0 to 5 gives an unnamed
    // PROXY_TYPE rather than an exception.
    ms_connection_settings.PROXY_TYPE ret = (ms_connection_settings.PROXY_TYPE)msparserPINVOKE.ms_connection_settings_getProxyServerType(swigCPtr);
    return ret;
  }

  public void setHttpProtocol(ms_connection_settings.HTTP_PROTOCOL httpProtocol) {
    // Sent as an int: HTTP_1_0 is 0, HTTP_1_1 is 1, HTTP_SYSTEM_DEFAULT is 2.
    msparserPINVOKE.ms_connection_settings_setHttpProtocol(swigCPtr, (int)httpProtocol);
  }

  public ms_connection_settings.HTTP_PROTOCOL getHttpProtocol() {
    ms_connection_settings.HTTP_PROTOCOL ret = (ms_connection_settings.HTTP_PROTOCOL)msparserPINVOKE.ms_connection_settings_getHttpProtocol(swigCPtr);
    return ret;
  }

  public void setProxyServer(string proxyServer) {
    msparserPINVOKE.ms_connection_settings_setProxyServer(swigCPtr, proxyServer);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setProxyUsername(string proxyUserName) {
    msparserPINVOKE.ms_connection_settings_setProxyUsername(swigCPtr, proxyUserName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setProxyPassword(string proxyUserPassword) {
    msparserPINVOKE.ms_connection_settings_setProxyPassword(swigCPtr, proxyUserPassword);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setUserAgent(string userAgent) {
    msparserPINVOKE.ms_connection_settings_setUserAgent(swigCPtr, userAgent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setUseHTTPProxyForFTP(bool value) {
    msparserPINVOKE.ms_connection_settings_setUseHTTPProxyForFTP(swigCPtr, value);
  }

  public void setUseHTTPProxyForHTTPS(bool value) {
    msparserPINVOKE.ms_connection_settings_setUseHTTPProxyForHTTPS(swigCPtr, value);
  }

  public string getSessionID() {
    string ret = msparserPINVOKE.ms_connection_settings_getSessionID(swigCPtr);
    return ret;
  }

  public string getProxyServer() {
    string ret = msparserPINVOKE.ms_connection_settings_getProxyServer(swigCPtr);
    return ret;
  }

  public string getProxyUsername() {
    string ret = msparserPINVOKE.ms_connection_settings_getProxyUsername(swigCPtr);
    return ret;
  }

  public string getProxyPassword() {
    string ret = msparserPINVOKE.ms_connection_settings_getProxyPassword(swigCPtr);
    return ret;
  }

  public string getProxyUserAndPassword() {
    string ret = msparserPINVOKE.ms_connection_settings_getProxyUserAndPassword(swigCPtr);
    return ret;
  }

  public string getUserAgent() {
    string ret = msparserPINVOKE.ms_connection_settings_getUserAgent(swigCPtr);
    return ret;
  }

  public bool isUseHTTPProxyForFTP() {
    bool ret = msparserPINVOKE.ms_connection_settings_isUseHTTPProxyForFTP(swigCPtr);
    return ret;
  }

  public bool isUseHTTPProxyForHTTPS() {
    bool ret = msparserPINVOKE.ms_connection_settings_isUseHTTPProxyForHTTPS(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The int is passed through unchanged; no range check is made on the managed side.
  /// </summary>
  public void setConnectionTimeout(int timeout) {
    msparserPINVOKE.ms_connection_settings_setConnectionTimeout(swigCPtr, timeout);
  }

  public int getConnectionTimeout() {
    int ret = msparserPINVOKE.ms_connection_settings_getConnectionTimeout(swigCPtr);
    return ret;
  }

  public void setHttpUsername(string httpUsername) {
    msparserPINVOKE.ms_connection_settings_setHttpUsername(swigCPtr, httpUsername);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getHttpUsername() {
    string ret = msparserPINVOKE.ms_connection_settings_getHttpUsername(swigCPtr);
    return ret;
  }

  public void setHttpPassword(string httpPassword) {
    msparserPINVOKE.ms_connection_settings_setHttpPassword(swigCPtr, httpPassword);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getHttpPassword() {
    string ret = msparserPINVOKE.ms_connection_settings_getHttpPassword(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Sent as an int, so REDIRECT_POLICY_NEVER reaches native code as 2.
  /// </summary>
  public void setRedirectPolicy(ms_connection_settings.REDIRECT_POLICY redirectPolicy) {
    msparserPINVOKE.ms_connection_settings_setRedirectPolicy(swigCPtr, (int)redirectPolicy);
  }

  public ms_connection_settings.REDIRECT_POLICY getRedirectPolicy() {
    ms_connection_settings.REDIRECT_POLICY ret = (ms_connection_settings.REDIRECT_POLICY)msparserPINVOKE.ms_connection_settings_getRedirectPolicy(swigCPtr);
    return ret;
  }

  /// <summary>
  /// opts is passed by its native handle, a null opts becoming a zero handle; a pending native
  /// error is rethrown after the call.
  /// </summary>
  public void getProxySettings(ms_mascotoptions opts) {
    msparserPINVOKE.ms_connection_settings_getProxySettings(swigCPtr, ms_mascotoptions.getCPtr(opts));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Static, so no instance is needed. It returns an int rather than PROXY_TYPE; cast it before
  /// passing it to setProxyServerType.
  /// </summary>
  public static int proxyTypeStringToEnum(string str) {
    int ret = msparserPINVOKE.ms_connection_settings_proxyTypeStringToEnum(str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes the int form, so cast a PROXY_TYPE first: (int)PROXY_TYPE.PROXY_TYPE_WPAD is 3.
  /// </summary>
  public static string proxyTypeToString(int type) {
    string ret = msparserPINVOKE.ms_connection_settings_proxyTypeToString(type);
    return ret;
  }

  /// <summary>
  /// Members take implicit values 0, 1 and 2 in declaration order, and those ints are what native
  /// code receives, so reordering or inserting members changes their meaning.
  /// </summary>
  public enum HTTP_PROTOCOL {
    HTTP_1_0,
    HTTP_1_1,
    HTTP_SYSTEM_DEFAULT
  }

  /// <summary>
  /// Implicit values run from 0 for PROXY_TYPE_NO_PROXY to 5 for PROXY_TYPE_AUTO.
  /// </summary>
  public enum PROXY_TYPE {
    PROXY_TYPE_NO_PROXY,
    PROXY_TYPE_FROM_REGISTRY,
    PROXY_TYPE_SPECIFY,
    PROXY_TYPE_WPAD,
    PROXY_TYPE_ENVIRONMENT,
    PROXY_TYPE_AUTO
  }

  /// <summary>
  /// Values 0 to 2 in declaration order, sent to native code as ints.
  /// </summary>
  public enum REDIRECT_POLICY {
    REDIRECT_POLICY_ALWAYS,
    REDIRECT_POLICY_DISALLOW_HTTPS_TO_HTTP,
    REDIRECT_POLICY_NEVER
  }

}

}

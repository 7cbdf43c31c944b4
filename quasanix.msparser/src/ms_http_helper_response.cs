namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/**
 * Returned by login and executeSearch to give information on the success/failure of executing an HTTP command.
 */
public class ms_http_helper_response : IDisposable {
  /// <summary>
  /// Native handle. HandleRef keeps this wrapper reachable during each P/Invoke call, so the
  /// finalizer cannot delete the native object while a call is still using it.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object on Dispose. False when the object is
  /// borrowed and someone else frees it.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_http_helper_response(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_helper_response obj) {
    // A null wrapper becomes a zero handle, so native code receives a null pointer instead of this
    // line throwing.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_helper_response obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    // Ownership can only be handed on by a wrapper that holds it; a borrowed object was never this
    // wrapper's to give away.
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    // Clearing the flag before Dispose makes Dispose drop the handle without deleting, so the
    // caller receiving ptr becomes the sole owner.
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  ~ms_http_helper_response() {
    // Finalizer path. It runs only if Dispose was never called, because Dispose suppresses
    // finalization.
    Dispose(false);
  }

  /**
   * Frees up any memory associated with this message.
   */
  public void Dispose() {
    Dispose(true);
    // The native object is already freed, so the finalizer has nothing left to do.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // Locking stops two threads disposing at once from deleting the same native object twice.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_helper_response(swigCPtr);
        }
        // After this the wrapper holds a zero handle, so further Dispose calls do nothing and
        // later getters pass a null pointer to native code.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }
  /// <summary>
  /// Success is 0 and every failure is negative. The getters cast the native int without
  /// validation, so an unlisted value still casts without error.
  /// </summary>
  public enum LoginErrorCode {
    L_SUCCESS, 
    L_PARAMETER = -1, 
    L_NOT_AUTHORISED = -2, 
    L_SECURITYENABLED = -3, 
    L_WEBAUTHENTICATIONDISABLED = -4, 
    L_GUESTLOGINDISABLED = -5
  }

  /// <summary>
  /// The values are 0 to 4 in this order and must line up with the native status numbers, because
  /// the getters cast the raw int.
  /// </summary>
  public enum StatusCode {
    S_SUCCESS, 
    S_LOGINERROR, 
    S_PARSERERROR, 
    S_SERVERERROR, 
    S_MISSING
  }

  /**
   * Constructor, sets the text of the message from the server.
   * @param[in] text Text of response from server.
   */
  public ms_http_helper_response(string text) : this(msparserPINVOKE.new_ms_http_helper_response(text), true) {
    // Native errors are recorded as pending during the call and rethrown here. Without this check
    // a failed construction would return silently.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /**
   * Gets the status (success or failure).
   * @return The status.
   */
  public StatusCode getStatus() {
    StatusCode ret = (StatusCode)msparserPINVOKE.ms_http_helper_response_getStatus(swigCPtr);
    return ret;
  }

  /**
   * Gets the status (success or failure).
   * Same as getStatus().
   * @return The status.
   */
  public StatusCode status() {
    StatusCode ret = (StatusCode)msparserPINVOKE.ms_http_helper_response_status(swigCPtr);
    return ret;
  }

  /**
   * Gets the login error.
   * @return The login error.
   */
  public LoginErrorCode getLoginError() {
    LoginErrorCode ret = (LoginErrorCode)msparserPINVOKE.ms_http_helper_response_getLoginError(swigCPtr);
    return ret;
  }

  /**
   * Gets the login error.
   * Same as getLoginError().
   * @return The login error.
   */
  public LoginErrorCode loginError() {
    LoginErrorCode ret = (LoginErrorCode)msparserPINVOKE.ms_http_helper_response_loginError(swigCPtr);
    return ret;
  }

  /**
   * Gets the parser error.
   * @return The parser error.
   */
  public int getParserError() {
    int ret = msparserPINVOKE.ms_http_helper_response_getParserError(swigCPtr);
    return ret;
  }

  /**
   * Gets the parser error.
   * Same as getParserError().
   * @return The parser error.
   */
  public int parserError() {
    int ret = msparserPINVOKE.ms_http_helper_response_parserError(swigCPtr);
    return ret;
  }

  /**
   * Indicates whether the message has error text which can be displayed to the user.
   * @return True if there is error text.
   */
  public bool hasErrorText() {
    bool ret = msparserPINVOKE.ms_http_helper_response_hasErrorText(swigCPtr);
    return ret;
  }

  /**
   * Gets any error text returned by the server.
   * getStatus() should be S_SERVERERROR or hasErrorText() should be true.
   * @return The error text.
   */
  public string getErrorText() {
    string ret = msparserPINVOKE.ms_http_helper_response_getErrorText(swigCPtr);
    return ret;
  }

  /**
   * Gets any error text returned by the server.
   * Same as getErrorText().
   * @return The error text.
   */
  public string errorText() {
    string ret = msparserPINVOKE.ms_http_helper_response_errorText(swigCPtr);
    return ret;
  }

  /**
   * Indicates whether the message contains a session ID returned from the server.
   * @return True if there is a session ID.
   */
  public bool hasSessionId() {
    bool ret = msparserPINVOKE.ms_http_helper_response_hasSessionId(swigCPtr);
    return ret;
  }

  /**
   * Gets any session ID returned from the server.
   * @return The session ID or "" if no session ID.
   */
  public string getSessionID() {
    string ret = msparserPINVOKE.ms_http_helper_response_getSessionID(swigCPtr);
    return ret;
  }

  /**
   * Gets any session ID returned from the server.
   * Same as getSessionID().
   * @return The session ID or "" if no session ID.
   */
  public string sessionId() {
    string ret = msparserPINVOKE.ms_http_helper_response_sessionId(swigCPtr);
    return ret;
  }

  /**
   * Indicates whether the message contains a task ID returned from the server.
   * @return True if there is a task ID.
   */
  public bool hasTaskId() {
    bool ret = msparserPINVOKE.ms_http_helper_response_hasTaskId(swigCPtr);
    return ret;
  }

  /**
   * Gets any task ID returned from the server.
   * @return The task ID or "" if no task ID.
   */
  public string getTaskID() {
    string ret = msparserPINVOKE.ms_http_helper_response_getTaskID(swigCPtr);
    return ret;
  }

  /**
   * Gets any task ID returned from the server.
   * Same as getTaskID().
   * @return The task ID or "" if no task ID.
   */
  public string taskId() {
    string ret = msparserPINVOKE.ms_http_helper_response_taskId(swigCPtr);
    return ret;
  }

  /**
   * Gets the text of the response from the server.
   * @return The response text.
   */
  public string getText() {
    string ret = msparserPINVOKE.ms_http_helper_response_getText(swigCPtr);
    return ret;
  }

  /**
   * Gets the text of the response from the server.
   * Same as getText().
   * @return The response text.
   */
  public string text() {
    string ret = msparserPINVOKE.ms_http_helper_response_text(swigCPtr);
    return ret;
  }

  /**
   * Convenience method to extract a value from the response from the server.
   * The output variable is unchanged if the label was not found. 
   * @param[in] label To search for.
   * @param[out] output
   * @return True if the label was found in the text.
   */
  public bool findValue(string label, out string OUTPUT) {
    bool ret = msparserPINVOKE.ms_http_helper_response_findValue(swigCPtr, label, out OUTPUT);
    // Errors raised natively while searching for label surface here, after OUTPUT has been
    // assigned by the call.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}
}

/*
 * Wraps a native HTTP client built from a base URL and connection settings. It queries the remote
 * side for database state, version, OS name and security flags, and it handles user login and
 * password change. Queries return a native bool and deliver their data through out parameters. All
 * of them except getVersion, plus the setters, rethrow any native exception left pending. Login
 * and password-change results arrive as native integers cast to nested enums that number their
 * members by position.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_http_client : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer as converted by ms_http_client_SWIGUpcast, while this
  /// class keeps the unconverted one in swigCPtr.
  /// </summary>
  internal ms_http_client(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_http_client_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_client obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws unless this wrapper owns the native object. It captures the handle before Dispose
  /// zeroes it, and the cleared flag stops Dispose from deleting the handed-over object.
  /// </summary>
  internal static HandleRef swigRelease(ms_http_client obj) {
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
  /// Deletes at most once: the flag is cleared before the native delete, and the handle is zeroed
  /// so later calls pass a null pointer. The base Dispose runs under the same lock.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_client(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// A native construction failure is thrown only after the wrapper has taken ownership of the
  /// returned pointer.
  /// </summary>
  public ms_http_client(string baseUrl, ms_connection_settings settings) : this(msparserPINVOKE.new_ms_http_client__SWIG_0(baseUrl, ms_connection_settings.getCPtr(settings)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_http_client(ms_http_client src) : this(msparserPINVOKE.new_ms_http_client__SWIG_1(ms_http_client.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_http_client right) {
    msparserPINVOKE.ms_http_client_copyFrom(swigCPtr, ms_http_client.getCPtr(right));
  }

  public string baseUrl() {
    string ret = msparserPINVOKE.ms_http_client_baseUrl(swigCPtr);
    return ret;
  }

  public ms_connection_settings connectionSettings() {
    // Marked as owner, so disposing the returned wrapper deletes the native object it holds.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_http_client_connectionSettings(swigCPtr), true);
    return ret;
  }

  public void setBaseUrl(string baseUrl) {
    msparserPINVOKE.ms_http_client_setBaseUrl(swigCPtr, baseUrl);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setConnectionSettings(ms_connection_settings settings) {
    msparserPINVOKE.ms_http_client_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(settings));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns the native bool while native code fills OUTPUT directly. If a native exception is
  /// pending, the method throws instead of returning.
  /// </summary>
  public bool getIsDatabaseActive(string databaseName, out bool OUTPUT) {
    bool ret = msparserPINVOKE.ms_http_client_getIsDatabaseActive(swigCPtr, databaseName, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Four out values come back from one native call. This query does no pending-exception check, so
  /// nothing is rethrown after it.
  /// </summary>
  public bool getVersion(out int OUTPUT, out int arg1, out int arg2, out int arg3) {
    bool ret = msparserPINVOKE.ms_http_client_getVersion(swigCPtr, out OUTPUT, out arg1, out arg2, out arg3);
    return ret;
  }

  public bool getOsName(out string OUTPUT) {
    bool ret = msparserPINVOKE.ms_http_client_getOsName(swigCPtr, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Members have no explicit values, so they number from 0 in order, and a native result of 2
  /// casts to L_UNKNOWNUSER. The cast does not check range, so an unlisted integer becomes an
  /// unnamed enum value.
  /// </summary>
  public enum LoginResultCode {
    L_SUCCESS,
    L_SECURITYDISABLED,
    L_UNKNOWNUSER,
    L_INCORRECTPASSWORD,
    L_PASSWORDEXPIRED,
    L_WEBAUTHENTICATIONFAILED,
    L_GUESTLOGINDISABLED,
    L_UNSPECIFIEDERROR
  }

  public ms_http_client.LoginResultCode userLogin(string username, string password, ms_http_client_session returnSession) {
    // returnSession goes through getCPtr, so a null session reaches native code as a null pointer.
    ms_http_client.LoginResultCode ret = (ms_http_client.LoginResultCode)msparserPINVOKE.ms_http_client_userLogin(swigCPtr, username, password, ms_http_client_session.getCPtr(returnSession));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Numbered 0 to 4 by position, so a native 3 casts to CP_BADNEWPASSWORD. Reordering the members
  /// would change which code each native value maps to.
  /// </summary>
  public enum ChangePasswordResultCode {
    CP_SUCCESS,
    CP_UNKNOWNUSER,
    CP_INCORRECTPASSWORD,
    CP_BADNEWPASSWORD,
    CP_UNSPECIFIEDERROR
  }

  public ms_http_client.ChangePasswordResultCode changePassword(string userName, string oldPassword, string newPassword) {
    ms_http_client.ChangePasswordResultCode ret = (ms_http_client.ChangePasswordResultCode)msparserPINVOKE.ms_http_client_changePassword(swigCPtr, userName, oldPassword, newPassword);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Fills a flag and a string through out parameters alongside the bool result.
  /// getIsWebAuthenticationEnabled has the same shape and the same pending check.
  /// </summary>
  public bool getIsSecurityEnabled(out bool OUTPUT, out string arg1) {
    bool ret = msparserPINVOKE.ms_http_client_getIsSecurityEnabled(swigCPtr, out OUTPUT, out arg1);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getIsWebAuthenticationEnabled(out bool OUTPUT, out string arg1) {
    bool ret = msparserPINVOKE.ms_http_client_getIsWebAuthenticationEnabled(swigCPtr, out OUTPUT, out arg1);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

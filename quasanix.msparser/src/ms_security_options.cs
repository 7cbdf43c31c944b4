/*
 * Wraps a native security-settings object as getter and setter pairs that read and write its
 * values directly through msparserPINVOKE. Instances come from the default constructor, the copy
 * constructor or ms_security.getMascotSecurityOptions, and copyFrom overwrites an existing
 * instance from another. Like ms_security, it sits on ms_errors with a second, upcast handle. Only
 * the string setters and the copy constructor rethrow pending native errors.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Handle layout and Dispose chaining match ms_security. The settings themselves live in native
/// memory, not in managed fields.
/// </summary>
public class ms_security_options : ms_errors {
  private HandleRef swigCPtr;

  internal ms_security_options(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_security_options_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_security_options obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_security_options obj) {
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
	/// When owned, deletes through delete_ms_security_options and clears the handle, then defers to
	/// ms_errors.Dispose under the same lock.
	/// </summary>
	protected override void Dispose(bool disposing)
	{
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
	    if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_security_options(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_security_options() : this(msparserPINVOKE.new_ms_security_options__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src on the native side into a new owned object. A null src is passed as a zero handle,
  /// and any native error is rethrown.
  /// </summary>
  public ms_security_options(ms_security_options src) : this(msparserPINVOKE.new_ms_security_options__SWIG_1(ms_security_options.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overwrites this object's settings from right in place. Unlike the copy constructor, it does
  /// not check for a pending native error.
  /// </summary>
  public void copyFrom(ms_security_options right) {
    msparserPINVOKE.ms_security_options_copyFrom(swigCPtr, ms_security_options.getCPtr(right));
  }

  public bool isSecurityEnabled() {
    bool ret = msparserPINVOKE.ms_security_options_isSecurityEnabled(swigCPtr);
    return ret;
  }

  public void setSecurityEnabled(bool newVal) {
    msparserPINVOKE.ms_security_options_setSecurityEnabled(swigCPtr, newVal);
  }

  /// <summary>
  /// Timeouts and expiry times are carried as 64-bit long values; their unit is set by the native
  /// object.
  /// </summary>
  public long getSessionTimeout() {
    long ret = msparserPINVOKE.ms_security_options_getSessionTimeout(swigCPtr);
    return ret;
  }

  public void setSessionTimeout(long newVal) {
    msparserPINVOKE.ms_security_options_setSessionTimeout(swigCPtr, newVal);
  }

  public long getDefaultPasswordExpiryTime() {
    long ret = msparserPINVOKE.ms_security_options_getDefaultPasswordExpiryTime(swigCPtr);
    return ret;
  }

  public void setDefaultPasswordExpiryTime(long newVal) {
    msparserPINVOKE.ms_security_options_setDefaultPasswordExpiryTime(swigCPtr, newVal);
  }

  /// <summary>
  /// The value is unsigned, so a negative length cannot be expressed.
  /// </summary>
  public uint getMinimumPasswordLength() {
    uint ret = msparserPINVOKE.ms_security_options_getMinimumPasswordLength(swigCPtr);
    return ret;
  }

  public void setMinimumPasswordLength(uint newVal) {
    msparserPINVOKE.ms_security_options_setMinimumPasswordLength(swigCPtr, newVal);
  }

  public bool getUseSessionCookies() {
    bool ret = msparserPINVOKE.ms_security_options_getUseSessionCookies(swigCPtr);
    return ret;
  }

  public void setUseSessionCookies(bool newVal) {
    msparserPINVOKE.ms_security_options_setUseSessionCookies(swigCPtr, newVal);
  }

  public bool getVerifySessionIPAddress() {
    bool ret = msparserPINVOKE.ms_security_options_getVerifySessionIPAddress(swigCPtr);
    return ret;
  }

  public void setVerifySessionIPAddress(bool newVal) {
    msparserPINVOKE.ms_security_options_setVerifySessionIPAddress(swigCPtr, newVal);
  }

  /// <summary>
  /// Casts the int from native code to ms_log.msg_sev without validation; the setter sends the
  /// enum's int value back.
  /// </summary>
  public ms_log.msg_sev getLoggingLevel() {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_security_options_getLoggingLevel(swigCPtr);
    return ret;
  }

  public void setLoggingLevel(ms_log.msg_sev newVal) {
    msparserPINVOKE.ms_security_options_setLoggingLevel(swigCPtr, (int)newVal);
  }

  public string getIntegraAppServerURL() {
    string ret = msparserPINVOKE.ms_security_options_getIntegraAppServerURL(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The string setters rethrow any pending native error after the call, so a native failure shows
  /// up here as an exception.
  /// </summary>
  public void setIntegraAppServerURL(string newVal) {
    msparserPINVOKE.ms_security_options_setIntegraAppServerURL(swigCPtr, newVal);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getIntegraDatabaseName() {
    string ret = msparserPINVOKE.ms_security_options_getIntegraDatabaseName(swigCPtr);
    return ret;
  }

  public void setIntegraDatabaseName(string newVal) {
    msparserPINVOKE.ms_security_options_setIntegraDatabaseName(swigCPtr, newVal);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getIntegraOracleServerName() {
    string ret = msparserPINVOKE.ms_security_options_getIntegraOracleServerName(swigCPtr);
    return ret;
  }

  public void setIntegraOracleServerName(string newVal) {
    msparserPINVOKE.ms_security_options_setIntegraOracleServerName(swigCPtr, newVal);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getLogFileName() {
    string ret = msparserPINVOKE.ms_security_options_getLogFileName(swigCPtr);
    return ret;
  }

  public void setLogFileName(string newVal) {
    msparserPINVOKE.ms_security_options_setLogFileName(swigCPtr, newVal);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Uses the same ownership layout as ms_security_tasks: an upcast pointer for ms_errors, its own
/// handle here, and a shared swigCMemOwn flag.
/// </summary>
public class ms_session : ms_errors {
  private HandleRef swigCPtr;

  internal ms_session(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_session_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_session obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_session obj) {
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
  /// The derived delete runs first. swigCMemOwn is false before base.Dispose is reached.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_session(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_session(string session_id) : this(msparserPINVOKE.new_ms_session__SWIG_0(session_id), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session() : this(msparserPINVOKE.new_ms_session__SWIG_1(), true) {
  }

  public ms_session(string userName, string userPassword) : this(msparserPINVOKE.new_ms_session__SWIG_2(userName, userPassword), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session(string userName, string connectionID, string database) : this(msparserPINVOKE.new_ms_session__SWIG_3(userName, connectionID, database), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session(int timeout, string prefix) : this(msparserPINVOKE.new_ms_session__SWIG_4(timeout, prefix), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// A null src becomes a zero handle. A native error from copying it surfaces through the check
  /// below.
  /// </summary>
  public ms_session(ms_session src) : this(msparserPINVOKE.new_ms_session__SWIG_5(ms_session.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getID() {
    string ret = msparserPINVOKE.ms_session_getID(swigCPtr);
    return ret;
  }

  public int getUserID() {
    int ret = msparserPINVOKE.ms_session_getUserID(swigCPtr);
    return ret;
  }

  public string getUserName() {
    string ret = msparserPINVOKE.ms_session_getUserName(swigCPtr);
    return ret;
  }

  public string getFullUserName() {
    string ret = msparserPINVOKE.ms_session_getFullUserName(swigCPtr);
    return ret;
  }

  public string getEmailAddress() {
    string ret = msparserPINVOKE.ms_session_getEmailAddress(swigCPtr);
    return ret;
  }

  public bool isSecurityEnabled() {
    bool ret = msparserPINVOKE.ms_session_isSecurityEnabled(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Time values are carried as a 64-bit long, unlike the long parameters, which are int here.
  /// </summary>
  public long getLastAccessed() {
    long ret = msparserPINVOKE.ms_session_getLastAccessed(swigCPtr);
    return ret;
  }

  public long getTimeout() {
    long ret = msparserPINVOKE.ms_session_getTimeout(swigCPtr);
    return ret;
  }

  public string getIPAddress() {
    string ret = msparserPINVOKE.ms_session_getIPAddress(swigCPtr);
    return ret;
  }

  public ms_security_tasks getPermittedTasks() {
    // The wrapper owns its native tasks object and frees it on Dispose.
    ms_security_tasks ret = new ms_security_tasks(msparserPINVOKE.ms_session_getPermittedTasks(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// A null val is passed as a zero handle. The bool result is whatever the native call reports.
  /// </summary>
  public bool setPermittedTasks(ms_security_tasks val) {
    bool ret = msparserPINVOKE.ms_session_setPermittedTasks(swigCPtr, ms_security_tasks.getCPtr(val));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t getParams() {
    // The map type is opaque on the managed side. It can only be handed back to native calls. The
    // wrapper owns it and frees it on Dispose.
    SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t ret = new SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t(msparserPINVOKE.ms_session_getParams(swigCPtr), true);
    return ret;
  }

  public bool isPermitted(int taskID) {
    bool ret = msparserPINVOKE.ms_session_isPermitted(swigCPtr, taskID);
    return ret;
  }

  public bool isPermitted_long(int taskID, int value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_long(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_double(int taskID, double value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_double(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_string(int taskID, string value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_string(swigCPtr, taskID, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isFastaPermitted(string database) {
    bool ret = msparserPINVOKE.ms_session_isFastaPermitted(swigCPtr, database);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool canResultsFileBeViewed(int userID) {
    bool ret = msparserPINVOKE.ms_session_canResultsFileBeViewed(swigCPtr, userID);
    return ret;
  }

  public bool saveStringParam(string name, string param) {
    bool ret = msparserPINVOKE.ms_session_saveStringParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveIntParam(string name, int param) {
    bool ret = msparserPINVOKE.ms_session_saveIntParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The name says long, but the value is an int in this layer. getLongParam(string) returns int to
  /// match.
  /// </summary>
  public bool saveLongParam(string name, int param) {
    bool ret = msparserPINVOKE.ms_session_saveLongParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveTimeParam(string name, long param) {
    bool ret = msparserPINVOKE.ms_session_saveTimeParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveDoubleParam(string name, double param) {
    bool ret = msparserPINVOKE.ms_session_saveDoubleParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveBoolParam(string name, bool param) {
    bool ret = msparserPINVOKE.ms_session_saveBoolParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getStringParam(string name) {
    string ret = msparserPINVOKE.ms_session_getStringParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Each getter type has two overloads. This one takes a native pointer wrapper instead of a ref
  /// int and returns the native bool result. The overload below returns the value itself.
  /// </summary>
  public bool getIntParam(string name, SWIGTYPE_p_int param) {
    bool ret = msparserPINVOKE.ms_session_getIntParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_int.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getIntParam(string name) {
    int ret = msparserPINVOKE.ms_session_getIntParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getLongParam(string name, SWIGTYPE_p_long param) {
    bool ret = msparserPINVOKE.ms_session_getLongParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_long.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getLongParam(string name) {
    int ret = msparserPINVOKE.ms_session_getLongParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// time_t goes through its own pointer wrapper. The direct overload returns a 64-bit long.
  /// </summary>
  public bool getTimeParam(string name, SWIGTYPE_p_time_t param) {
    bool ret = msparserPINVOKE.ms_session_getTimeParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_time_t.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public long getTimeParam(string name) {
    long ret = msparserPINVOKE.ms_session_getTimeParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getDoubleParam(string name, SWIGTYPE_p_double param) {
    bool ret = msparserPINVOKE.ms_session_getDoubleParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_double.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getDoubleParam(string name) {
    double ret = msparserPINVOKE.ms_session_getDoubleParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Only the pointer-wrapper form exists for bool. There is no overload that returns the value
  /// directly.
  /// </summary>
  public bool getBoolParam(string name, SWIGTYPE_p_bool param) {
    bool ret = msparserPINVOKE.ms_session_getBoolParam(swigCPtr, name, SWIGTYPE_p_bool.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool clearParam(string name) {
    bool ret = msparserPINVOKE.ms_session_clearParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool destroy() {
    bool ret = msparserPINVOKE.ms_session_destroy(swigCPtr);
    return ret;
  }

  public bool isTimedOut() {
    bool ret = msparserPINVOKE.ms_session_isTimedOut(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to ms_user.usertype. An unlisted number becomes an unnamed
  /// enum value, not an error.
  /// </summary>
  public ms_user.usertype getUserType() {
    ms_user.usertype ret = (ms_user.usertype)msparserPINVOKE.ms_session_getUserType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A null sec is passed as a zero handle. Errors raised natively are rethrown by the check below.
  /// </summary>
  public bool update(ms_security sec) {
    bool ret = msparserPINVOKE.ms_session_update(swigCPtr, ms_security.getCPtr(sec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectori getSpoofableUsers() {
    // The returned vector owns its native storage and frees it when disposed.
    vectori ret = new vectori(msparserPINVOKE.ms_session_getSpoofableUsers(swigCPtr), true);
    return ret;
  }

}

}

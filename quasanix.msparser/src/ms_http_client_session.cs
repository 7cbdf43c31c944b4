/*
 * Wraps a native client session that is built from an ms_http_helper connection and a session id.
 * It forwards search submission, permission checks, sequence-file retrieval, XML-upload queries
 * and logout to msparserPINVOKE. submitSearch works on a caller-supplied ms_http_client_search
 * passed by handle, so it creates no search wrapper itself. Ownership and disposal follow
 * swigCMemOwn, as in the other ms_errors wrappers.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_http_client_session : ms_errors {
  private HandleRef swigCPtr;

  internal ms_http_client_session(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_http_client_session_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_client_session obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_client_session obj) {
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
          msparserPINVOKE.delete_ms_http_client_session(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The parameterless constructor skips the pending-exception check that the other two
  /// constructors perform.
  /// </summary>
  public ms_http_client_session() : this(msparserPINVOKE.new_ms_http_client_session__SWIG_0(), true) {
  }

  /// <summary>
  /// connection is passed by handle; a null helper reaches native code as a null pointer.
  /// </summary>
  public ms_http_client_session(ms_http_helper connection, string sessionId) : this(msparserPINVOKE.new_ms_http_client_session__SWIG_1(ms_http_helper.getCPtr(connection), sessionId), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_http_client_session(ms_http_client_session src) : this(msparserPINVOKE.new_ms_http_client_session__SWIG_2(ms_http_client_session.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_http_client_session right) {
    msparserPINVOKE.ms_http_client_session_copyFrom(swigCPtr, ms_http_client_session.getCPtr(right));
  }

  public string getSessionID() {
    string ret = msparserPINVOKE.ms_http_client_session_getSessionID(swigCPtr);
    return ret;
  }

  public string sessionId() {
    string ret = msparserPINVOKE.ms_http_client_session_sessionId(swigCPtr);
    return ret;
  }

  /// <summary>
  /// taskType is passed as its int value. The permission answer comes back through OUTPUT, separate
  /// from the returned bool, and no pending exception is checked.
  /// </summary>
  public bool getIsPermitted(ms_security_tasks.TASKID taskType, out bool OUTPUT) {
    bool ret = msparserPINVOKE.ms_http_client_session_getIsPermitted(swigCPtr, (int)taskType, out OUTPUT);
    return ret;
  }

  /// <summary>
  /// The upload is described by an HTTP header plus prologue, filename and epilogue strings.
  /// returnTask and progress go by handle, so null for either becomes a null pointer. The batch
  /// flag exists only in this overload.
  /// </summary>
  public bool submitSearch(ms_http_client_search returnTask, string httpHeader, string prologue, string filename, string epilogue, ms_http_helper_progress progress, bool batch) {
    bool b = msparserPINVOKE.ms_http_client_session_submitSearch__SWIG_0(swigCPtr, ms_http_client_search.getCPtr(returnTask), httpHeader, prologue, filename, epilogue, ms_http_helper_progress.getCPtr(progress), batch);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool submitSearch(ms_http_client_search returnTask, string httpHeader, string prologue, string filename, string epilogue, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_session_submitSearch__SWIG_1(swigCPtr, ms_http_client_search.getCPtr(returnTask), httpHeader, prologue, filename, epilogue, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// The vectors go by handle, so native code works on the same native vectors the caller holds.
  /// options is passed as an int; flags combine, e.g. SHOW_TITLE | SHOW_SEQUENCE passes 10.
  /// </summary>
  public bool getSequenceFile(string database, VectorString accessionNames, vectori accessionFrames, string filename, SequenceShowOptions options) {
    bool b = msparserPINVOKE.ms_http_client_session_getSequenceFile__SWIG_0(swigCPtr, database, VectorString.getCPtr(accessionNames), vectori.getCPtr(accessionFrames), filename, (int)options);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool getSequenceFile(string database, VectorString accessionNames, vectori accessionFrames, string filename) {
    bool b = msparserPINVOKE.ms_http_client_session_getSequenceFile__SWIG_1(swigCPtr, database, VectorString.getCPtr(accessionNames), vectori.getCPtr(accessionFrames), filename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// Returns the native result without checking for a pending exception.
  /// </summary>
  public bool logout() {
    bool ret = msparserPINVOKE.ms_http_client_session_logout(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both vectors are passed by handle, so native code reads and writes the caller's native vectors
  /// rather than copies.
  /// </summary>
  public bool getIsXmlUploadedList(VectorString taskIds, vectori xmlUploaded) {
    bool b = msparserPINVOKE.ms_http_client_session_getIsXmlUploadedList(swigCPtr, VectorString.getCPtr(taskIds), vectori.getCPtr(xmlUploaded));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// Values are distinct bits and can be OR-ed. SHOW_ALL is 65535, all sixteen low bits set, so it
  /// covers every other member; SHOW_NONE is 0.
  /// </summary>
  public enum SequenceShowOptions {
    SHOW_PI = 1,
    SHOW_TITLE = 2,
    SHOW_LENGTH = 4,
    SHOW_SEQUENCE = 8,
    SHOW_REFERENCE = 16,
    SHOW_NONE = 0,
    SHOW_ALL = 65535
  }

}

}

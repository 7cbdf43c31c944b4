/*
 * Wraps a native search-task object so managed code can query a submitted search's status and
 * stage, and download or upload its result files, each call forwarding to msparserPINVOKE with
 * swigCPtr. Most calls check for a native exception afterwards and rethrow it in managed code. An
 * instance is built from a session and a task id, or copied from another.
 * ms_http_client_session.submitSearch also takes one as returnTask. Whether the wrapper deletes
 * the native object depends on swigCMemOwn: Dispose deletes it only when owned, and swigRelease
 * hands it off without deleting.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Derives from ms_errors, whose constructor receives the upcast native pointer and the ownership
/// flag; swigCMemOwn is inherited from there.
/// </summary>
public class ms_http_client_search : ms_errors {
  /// <summary>
  /// Native pointer for this object, held in a HandleRef so the wrapper stays reachable during a
  /// native call; zeroed once disposed.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The pointer is converted with SWIGUpcast before reaching the base, so the ms_errors part gets
  /// a pointer typed for itself, while swigCPtr keeps the unconverted one.
  /// </summary>
  internal ms_http_client_search(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_http_client_search_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_client_search obj) {
    // A null wrapper maps to a zero handle, so native code receives a null pointer rather than
    // this method throwing.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller: the flag is cleared before Dispose, so Dispose zeroes swigCPtr
  /// without deleting, and the copy taken beforehand is returned. Throws when the wrapper does not
  /// own the object; null gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_http_client_search obj) {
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
  /// Locked so two disposals cannot both delete. The zero-handle check makes repeat calls skip
  /// deletion, the flag is cleared before deleting, and the handle is zeroed even for a non-owned
  /// object, so later calls pass a null pointer.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_client_search(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs on every call, even when the handle was already zero, so the ms_errors part is
      // disposed as well.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Native construction happens in the chained this(...) call. The pending exception is checked
  /// only after that, and the new wrapper owns the object.
  /// </summary>
  public ms_http_client_search(ms_http_client_session session, string searchTaskId) : this(msparserPINVOKE.new_ms_http_client_search__SWIG_0(ms_http_client_session.getCPtr(session), searchTaskId), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_http_client_search(ms_http_client_search src) : this(msparserPINVOKE.new_ms_http_client_search__SWIG_1(ms_http_client_search.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies into this object's native state; unlike most methods here, it checks no pending native
  /// exception afterwards.
  /// </summary>
  public void copyFrom(ms_http_client_search right) {
    msparserPINVOKE.ms_http_client_search_copyFrom(swigCPtr, ms_http_client_search.getCPtr(right));
  }

  /// <summary>
  /// sessionId and getSessionID reach separate native functions; each returns the marshalled string
  /// unchanged.
  /// </summary>
  public string sessionId() {
    string ret = msparserPINVOKE.ms_http_client_search_sessionId(swigCPtr);
    return ret;
  }

  public string getSessionID() {
    string ret = msparserPINVOKE.ms_http_client_search_getSessionID(swigCPtr);
    return ret;
  }

  public string getSearchTaskID() {
    string ret = msparserPINVOKE.ms_http_client_search_getSearchTaskID(swigCPtr);
    return ret;
  }

  public string searchTaskId() {
    string ret = msparserPINVOKE.ms_http_client_search_searchTaskId(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The outputs go as opaque pointer wrappers, so the native call works through the pointers those
  /// wrappers hold; a null wrapper passes a null pointer.
  /// </summary>
  public bool getStatus(SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode returnCode, SWIGTYPE_p_int statusValue) {
    bool b = msparserPINVOKE.ms_http_client_search_getStatus__SWIG_0(swigCPtr, SWIGTYPE_p_quasanix__ms_http_client_search__SearchStatusCode.getCPtr(returnCode), SWIGTYPE_p_int.getCPtr(statusValue));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// This overload returns both outputs as ints through out parameters and returns its result
  /// without a pending-exception check.
  /// </summary>
  public bool getStatus(out int OUTPUT, out int arg1) {
    bool ret = msparserPINVOKE.ms_http_client_search_getStatus__SWIG_1(swigCPtr, out OUTPUT, out arg1);
    return ret;
  }

  /// <summary>
  /// getResultsFileName and getResultsFilename below differ only in spelling and call separate
  /// native functions.
  /// </summary>
  public bool getResultsFileName(out string OUTPUT) {
    bool b = msparserPINVOKE.ms_http_client_search_getResultsFileName(swigCPtr, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool getStage(out string OUTPUT, out int arg1) {
    bool b = msparserPINVOKE.ms_http_client_search_getStage(swigCPtr, out OUTPUT, out arg1);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool getResultsFilename(out string returnFilename) {
    bool b = msparserPINVOKE.ms_http_client_search_getResultsFilename(swigCPtr, out returnFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// options is passed as its int value, e.g. DO_WITH_IONS passes 1; the overload below omits it
  /// and calls a different native entry.
  /// </summary>
  public bool downloadResultsFile(string filename, ms_http_helper_progress progress, DownloadOption options) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadResultsFile__SWIG_0(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress), (int)options);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadResultsFile(string filename, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadResultsFile__SWIG_1(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadResultsFileMSR(string filename, ms_http_helper_progress progress, DownloadOption options) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadResultsFileMSR__SWIG_0(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress), (int)options);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadResultsFileMSR(string filename, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadResultsFileMSR__SWIG_1(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadDaemonResultsFile(string filename, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadDaemonResultsFile(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadPercolatorFile(string filename, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadPercolatorFile(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// reportTop is a plain int, so a ReportTopSpecialValues member needs an explicit cast to be
  /// passed here.
  /// </summary>
  public bool downloadXmlResultsFile(string filename, ms_http_helper_progress progress, int reportTop) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadXmlResultsFile__SWIG_0(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress), reportTop);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  public bool downloadXmlResultsFile(string filename, ms_http_helper_progress progress) {
    bool b = msparserPINVOKE.ms_http_client_search_downloadXmlResultsFile__SWIG_1(swigCPtr, filename, ms_http_helper_progress.getCPtr(progress));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// The response code goes out through an opaque pointer wrapper rather than as an enum out
  /// parameter, while arg2 comes back as a string.
  /// </summary>
  public bool uploadDistillerXmlResultsFile(string filename, SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode OUTPUT, out string arg2) {
    bool b = msparserPINVOKE.ms_http_client_search_uploadDistillerXmlResultsFile(swigCPtr, filename, SWIGTYPE_p_quasanix__ms_http_client_search__UploadResponseCode.getCPtr(OUTPUT), out arg2);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return b;
  }

  /// <summary>
  /// Members take implicit values from 0, so UR_SUCCESS is 0 and UR_ERROR is 6.
  /// </summary>
  public enum UploadResponseCode {
    UR_SUCCESS,
    UR_ACCESS_DENIED,
    UR_INVALID_TASKID,
    UR_NO_RESULT_FILENAME,
    UR_NO_RESULT_FILE,
    UR_FILE_ALREADY_EXISTS,
    UR_ERROR
  }

  /// <summary>
  /// DO_NORMAL is 0 and DO_WITH_IONS is 1, the ints the download methods pass on.
  /// </summary>
  public enum DownloadOption {
    DO_NORMAL,
    DO_WITH_IONS
  }

  /// <summary>
  /// Implicit values run from SS_UNKNOWN at 0 to SS_SEARCH_CONTROL_ERROR at 6.
  /// </summary>
  public enum SearchStatusCode {
    SS_UNKNOWN,
    SS_ASSIGNED,
    SS_QUEUED,
    SS_RUNNING,
    SS_COMPLETE,
    SS_ERROR,
    SS_SEARCH_CONTROL_ERROR
  }

  /// <summary>
  /// RT_auto takes 0 implicitly and RT_file is -1.
  /// </summary>
  public enum ReportTopSpecialValues {
    RT_auto,
    RT_file = -1
  }

}

}

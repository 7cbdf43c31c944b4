/*
 * Wraps one native search-status record and reads its fields, such as task id, title, server,
 * results file, status message and error code, through direct native getters with no override
 * hooks. Wrappers from the public constructor own and delete their native object, while those that
 * getSearch on a status list returns are built with ownership false. Dispose and the finalizer
 * share the zero-handle test, so a second disposal does nothing.
 */
namespace quasanix.msparser {

public class ms_distiller_search_status : System.IDisposable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;
  /// <summary>
  /// Decides whether Dispose deletes the native object; swigRelease clears it to pass ownership on.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_distiller_search_status(nint cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_distiller_search_status obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws unless this wrapper owns the native object; clearing the flag before Dispose makes
  /// Dispose zero the handle without deleting, and the pre-release handle is returned to the new
  /// owner.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_distiller_search_status obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
    }
  }

  ~ms_distiller_search_status() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Deletes only when owned, then zeroes the handle, so any later call finds nothing to do.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != System.IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_search_status(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Creates a new native record owned by this wrapper, so Dispose will delete it.
  /// </summary>
  public ms_distiller_search_status() : this(msparserPINVOKE.new_ms_distiller_search_status(), true) {
  }

  public bool extractXml(SWIGTYPE_p_msparser_internal__ms_XMLHelper helper, SWIGTYPE_p_msparser_internal__ms_XMLElement element) {
    bool ret = msparserPINVOKE.ms_distiller_search_status_extractXml(swigCPtr, SWIGTYPE_p_msparser_internal__ms_XMLHelper.getCPtr(helper), SWIGTYPE_p_msparser_internal__ms_XMLElement.getCPtr(element));
    // An exception recorded by the native side is thrown here instead of returning its result.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getId() {
    int ret = msparserPINVOKE.ms_distiller_search_status_getId(swigCPtr);
    return ret;
  }

  public string getTaskId() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getTaskId(swigCPtr);
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getTitle(swigCPtr);
    return ret;
  }

  public string getServer() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getServer(swigCPtr);
    return ret;
  }

  public string getSubmitTime() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getSubmitTime(swigCPtr);
    return ret;
  }

  public string getResultsFile() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getResultsFile(swigCPtr);
    return ret;
  }

  public string getStatusMsg() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getStatusMsg(swigCPtr);
    return ret;
  }

  public int getError() {
    int ret = msparserPINVOKE.ms_distiller_search_status_getError(swigCPtr);
    return ret;
  }

  public string getResfileStreamName() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getResfileStreamName(swigCPtr);
    return ret;
  }

  public string getPeptideSummaryCacheStreamName() {
    string ret = msparserPINVOKE.ms_distiller_search_status_getPeptideSummaryCacheStreamName(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native quantitation entry that is created from a task id and a stream number and exposes
 * read-only getters for its names and stream numbers, plus XML extraction. Instances created here
 * own their native memory. Instances handed out by ms_distiller_data do not own it, so disposing
 * them only drops the handle.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {
public class ms_distiller_data_quant : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// When true, Dispose deletes the native object. Dispose and swigRelease clear the flag first, so
  /// the delete happens at most once.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_distiller_data_quant(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_distiller_data_quant obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership to the caller by clearing the flag before Dispose, so the native object
  /// survives. Throws if the memory is not owned, and returns a zero handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_distiller_data_quant obj) {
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
  /// The finalizer passes false but still deletes the native object if it is owned and not yet
  /// disposed.
  /// </summary>
  ~ms_distiller_data_quant() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Runs under a lock. Zeroing the handle makes repeated calls, including a finalizer run after
  /// Dispose, do nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_data_quant(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_distiller_data_quant() : this(msparserPINVOKE.new_ms_distiller_data_quant__SWIG_0(), true) {
  }

  /// <summary>
  /// A pending native error is thrown after the native object is created, and the wrapper already
  /// owns that object.
  /// </summary>
  public ms_distiller_data_quant(string taskId, int streamNumber) : this(msparserPINVOKE.new_ms_distiller_data_quant__SWIG_1(taskId, streamNumber), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Passes both opaque arguments as handles, with null becoming a zero handle. A native error is
  /// rethrown instead of returning the flag.
  /// </summary>
  public bool extractXml(SWIGTYPE_p_msparser_internal__ms_XMLHelper helper, SWIGTYPE_p_msparser_internal__ms_XMLElement element) {
    bool ret = msparserPINVOKE.ms_distiller_data_quant_extractXml(swigCPtr, SWIGTYPE_p_msparser_internal__ms_XMLHelper.getCPtr(helper), SWIGTYPE_p_msparser_internal__ms_XMLElement.getCPtr(element));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getTaskId() {
    string ret = msparserPINVOKE.ms_distiller_data_quant_getTaskId(swigCPtr);
    return ret;
  }

  public int getStreamNumber() {
    int ret = msparserPINVOKE.ms_distiller_data_quant_getStreamNumber(swigCPtr);
    return ret;
  }

  public string getResultsStreamName() {
    string ret = msparserPINVOKE.ms_distiller_data_quant_getResultsStreamName(swigCPtr);
    return ret;
  }

  public string getCacheStreamName() {
    string ret = msparserPINVOKE.ms_distiller_data_quant_getCacheStreamName(swigCPtr);
    return ret;
  }

  public int getResultsStreamNumber() {
    int ret = msparserPINVOKE.ms_distiller_data_quant_getResultsStreamNumber(swigCPtr);
    return ret;
  }

  public int getCacheStreamNumber() {
    int ret = msparserPINVOKE.ms_distiller_data_quant_getCacheStreamNumber(swigCPtr);
    return ret;
  }
}
}

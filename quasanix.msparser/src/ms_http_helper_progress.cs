/*
 * Wraps a native progress tracker that callers pass by handle to the helper, session and search
 * transfer methods, then poll for bytes, proportion, completion and an abort flag. Unlike the
 * other wrappers it does not derive from ms_errors. It implements IDisposable with its own
 * finalizer and keeps ownership in its own swigCMemOwn. A tracker can be built alone, copied, or
 * built as a child of a parent tracker with offsets and a scale.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_http_helper_progress : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native object; swigRelease and Dispose clear it so
  /// deletion happens at most once.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_http_helper_progress(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_helper_progress obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_helper_progress obj) {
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
  /// Runs only if Dispose() was not called, since that suppresses finalization; it takes the same
  /// deletion path.
  /// </summary>
  ~ms_http_helper_progress() {
    Dispose(false);
  }

  /// <summary>
  /// Suppressing finalization afterwards stops the finalizer from running Dispose again.
  /// </summary>
  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Locked so two disposals cannot both delete. The handle is zeroed even when not owned, and
  /// there is no base class to chain to.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_helper_progress(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_http_helper_progress() : this(msparserPINVOKE.new_ms_http_helper_progress__SWIG_0(), true) {
  }

  public ms_http_helper_progress(ms_http_helper_progress src) : this(msparserPINVOKE.new_ms_http_helper_progress__SWIG_1(ms_http_helper_progress.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The parent goes by handle and a null one passes a null pointer; the offsets and scale are
  /// passed to native code unchanged.
  /// </summary>
  public ms_http_helper_progress(ms_http_helper_progress parentProgress, double proportionOffset, ulong byteOffset, double scale) : this(msparserPINVOKE.new_ms_http_helper_progress__SWIG_2(ms_http_helper_progress.getCPtr(parentProgress), proportionOffset, byteOffset, scale), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_http_helper_progress right) {
    msparserPINVOKE.ms_http_helper_progress_copyFrom(swigCPtr, ms_http_helper_progress.getCPtr(right));
  }

  /// <summary>
  /// Sets the flag on the native object, so any call holding the same handle and isAbortSet both
  /// see it.
  /// </summary>
  public void setAbort() {
    msparserPINVOKE.ms_http_helper_progress_setAbort(swigCPtr);
  }

  public bool isAbortSet() {
    bool ret = msparserPINVOKE.ms_http_helper_progress_isAbortSet(swigCPtr);
    return ret;
  }

  public bool isStarted() {
    bool ret = msparserPINVOKE.ms_http_helper_progress_isStarted(swigCPtr);
    return ret;
  }

  /// <summary>
  /// getCurrentBytes and current, like the other name pairs below, call separate native functions
  /// and return their results unchanged.
  /// </summary>
  public ulong getCurrentBytes() {
    ulong ret = msparserPINVOKE.ms_http_helper_progress_getCurrentBytes(swigCPtr);
    return ret;
  }

  public ulong current() {
    ulong ret = msparserPINVOKE.ms_http_helper_progress_current(swigCPtr);
    return ret;
  }

  public ulong getTotalBytes() {
    ulong ret = msparserPINVOKE.ms_http_helper_progress_getTotalBytes(swigCPtr);
    return ret;
  }

  public ulong total() {
    ulong ret = msparserPINVOKE.ms_http_helper_progress_total(swigCPtr);
    return ret;
  }

  public double getProportion() {
    double ret = msparserPINVOKE.ms_http_helper_progress_getProportion(swigCPtr);
    return ret;
  }

  public double proportion() {
    double ret = msparserPINVOKE.ms_http_helper_progress_proportion(swigCPtr);
    return ret;
  }

  public bool isComplete() {
    bool ret = msparserPINVOKE.ms_http_helper_progress_isComplete(swigCPtr);
    return ret;
  }

  public bool hasParent() {
    bool ret = msparserPINVOKE.ms_http_helper_progress_hasParent(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native progress-tracking object so managed code can create it, read its status,
 * description, total and progress counts, and build a tree of subtasks, forwarding every call
 * through msparserPINVOKE with the stored handle. Each wrapper records whether it owns the native
 * object. Objects made by the public constructors are owned and are deleted on Dispose or
 * finalization. Wrappers returned for subtasks are not owned, so disposing them only drops the
 * handle. Calls that take strings or allocate check for a pending native exception afterwards and
 * rethrow it in managed code.
 */
namespace quasanix.msparser {

using global::System;
using global::System.Runtime.InteropServices;

public class ms_progress_info : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// When true, Dispose deletes the native object. It is false for borrowed pointers, such as those
  /// returned for subtasks.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_progress_info(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_progress_info obj) {
    // A null wrapper maps to a zero handle, so the native side receives a null pointer.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to the caller. It throws if this wrapper does not own the object.
  /// </summary>
  internal static HandleRef swigRelease(ms_progress_info obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // The flag is cleared before Dispose, so Dispose only zeroes the handle and does not delete
      // the object that the returned pointer still refers to.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// This runs only when Dispose was never called, because Dispose suppresses finalization.
  /// </summary>
  ~ms_progress_info() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serialises disposal across threads. The zero-handle check makes a second Dispose a
    // no-op.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_progress_info(swigCPtr);
        }
        // The handle is zeroed whether or not the object was owned, so later calls pass a null
        // pointer.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_progress_info() : this(msparserPINVOKE.new_ms_progress_info__SWIG_0(), true) {
  }

  public ms_progress_info(string description, uint total) : this(msparserPINVOKE.new_ms_progress_info__SWIG_1(description, total), true) {
    // A native error is queued during the call and rethrown here once the wrapper exists.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clear(string description, uint total) {
    msparserPINVOKE.ms_progress_info_clear__SWIG_0(swigCPtr, description, total);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clear(string description) {
    msparserPINVOKE.ms_progress_info_clear__SWIG_1(swigCPtr, description);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clear() {
    // Unlike the two overloads above, this one does not check for a pending exception.
    msparserPINVOKE.ms_progress_info_clear__SWIG_2(swigCPtr);
  }

  public STATUS getStatus() {
    STATUS ret = (STATUS)msparserPINVOKE.ms_progress_info_getStatus(swigCPtr);
    return ret;
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_progress_info_getDescription(swigCPtr);
    return ret;
  }

  public uint getTotal() {
    uint ret = msparserPINVOKE.ms_progress_info_getTotal(swigCPtr);
    return ret;
  }

  public uint getProgress() {
    uint ret = msparserPINVOKE.ms_progress_info_getProgress(swigCPtr);
    return ret;
  }

  public int getNumberOfSubtasks() {
    int ret = msparserPINVOKE.ms_progress_info_getNumberOfSubtasks(swigCPtr);
    return ret;
  }

  public ms_progress_info getSubtaskProgress(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_progress_info_getSubtaskProgress(swigCPtr, index);
    // The wrapper is non-owning, so disposing it leaves the native subtask alone. A zero pointer
    // returns null.
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    return ret;
  }

  public void setBreak() {
    msparserPINVOKE.ms_progress_info_setBreak(swigCPtr);
  }

  public ms_progress_info addSubtask(string description, uint total) {
    IntPtr cPtr = msparserPINVOKE.ms_progress_info_addSubtask__SWIG_0(swigCPtr, description, total);
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void addSubtask(ms_progress_info task) {
    // A null task passes a zero pointer. The task's ownership flag is left unchanged.
    msparserPINVOKE.ms_progress_info_addSubtask__SWIG_1(swigCPtr, ms_progress_info.getCPtr(task));
  }

  public void updateProgress(uint progress, uint total) {
    msparserPINVOKE.ms_progress_info_updateProgress(swigCPtr, progress, total);
  }

  public void updateFail() {
    msparserPINVOKE.ms_progress_info_updateFail(swigCPtr);
  }

  public void updateBreak() {
    msparserPINVOKE.ms_progress_info_updateBreak(swigCPtr);
  }

  public void updateComplete() {
    msparserPINVOKE.ms_progress_info_updateComplete(swigCPtr);
  }

  public void updateIndeterminate() {
    msparserPINVOKE.ms_progress_info_updateIndeterminate(swigCPtr);
  }

  public bool isBreaking() {
    bool ret = msparserPINVOKE.ms_progress_info_isBreaking(swigCPtr);
    return ret;
  }

  public void removeSubtask(int index) {
    msparserPINVOKE.ms_progress_info_removeSubtask(swigCPtr, index);
  }
  /// <summary>
  /// These values match the integers returned by the native call, which getStatus casts directly.
  /// </summary>
  public enum STATUS {
    S_NOT_STARTED = 0,
    S_RUNNING = 1,
    S_RUNNING_INDETERMINATE = 2,
    S_STOPPED_FAIL = 3,
    S_STOPPED_BREAK = 4,
    S_STOPPED_COMPLETE = 5
  }

}

}

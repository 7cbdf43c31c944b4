/*
 * Wraps a native options section holding a cron-enabled flag, an indexed list of ms_cronjob
 * entries, a logging level and a log file name, forwarding each call to msparserPINVOKE. It
 * extends ms_customproperty, so one native object is reached through two handles: its own swigCPtr
 * and the upcast pointer held by the base. Jobs are read out as new owning wrappers and written
 * back by index or appended.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;

public class ms_cronoptions : ms_customproperty {
  /// <summary>
  /// Pointer typed for this class; the base keeps a separate upcast pointer for its own calls.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer and the ownership flag, so swigCMemOwn lives in the base
  /// and is shared by both levels.
  /// </summary>
  internal ms_cronoptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_cronoptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_cronoptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns the derived-typed handle; Dispose then zeroes both handles without deleting, because
  /// the shared flag is already false.
  /// </summary>
  internal static HandleRef swigRelease(ms_cronoptions obj) {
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
  /// Deletes through the derived pointer and clears the shared swigCMemOwn before calling
  /// base.Dispose, so the base only zeroes its handle and the object is not deleted twice. The base
  /// locks this again, which works because Monitor locks are reentrant.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_cronoptions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_cronoptions() : this(msparserPINVOKE.new_ms_cronoptions__SWIG_0(), true) {
  }

  public ms_cronoptions(ms_cronoptions src) : this(msparserPINVOKE.new_ms_cronoptions__SWIG_1(ms_cronoptions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_cronoptions_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_cronoptions right) {
    msparserPINVOKE.ms_cronoptions_copyFrom(swigCPtr, ms_cronoptions.getCPtr(right));
  }

  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_cronoptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_cronoptions_setSectionAvailable(swigCPtr, value);
  }

  public bool isCronEnabled() {
    bool ret = msparserPINVOKE.ms_cronoptions_isCronEnabled(swigCPtr);
    return ret;
  }

  public void setCronEnabled(bool value) {
    msparserPINVOKE.ms_cronoptions_setCronEnabled(swigCPtr, value);
  }

  public int getNumberOfCronJobs() {
    int ret = msparserPINVOKE.ms_cronoptions_getNumberOfCronJobs(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The returned wrapper is marked as owning, so disposing it deletes the native object it holds;
  /// dispose each job obtained. No check on idx is made here.
  /// </summary>
  public ms_cronjob getCronJob(int idx) {
    ms_cronjob ret = new ms_cronjob(msparserPINVOKE.ms_cronoptions_getCronJob(swigCPtr, idx), true);
    return ret;
  }

  /// <summary>
  /// Returns the native success flag; a null job becomes a zero handle and a pending native error
  /// is rethrown.
  /// </summary>
  public bool setCronJob(int idx, ms_cronjob job) {
    bool ret = msparserPINVOKE.ms_cronoptions_setCronJob(swigCPtr, idx, ms_cronjob.getCPtr(job));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool deleteCronJob(int idx) {
    bool ret = msparserPINVOKE.ms_cronoptions_deleteCronJob(swigCPtr, idx);
    return ret;
  }

  public void clearCronJobs() {
    msparserPINVOKE.ms_cronoptions_clearCronJobs(swigCPtr);
  }

  /// <summary>
  /// job's wrapper keeps its swigCMemOwn, so disposing it later still deletes its own native
  /// object.
  /// </summary>
  public void appendCronJob(ms_cronjob job) {
    msparserPINVOKE.ms_cronoptions_appendCronJob(swigCPtr, ms_cronjob.getCPtr(job));
  }

  public int getLoggingLevel() {
    int ret = msparserPINVOKE.ms_cronoptions_getLoggingLevel(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The bool is the native result; the level is not checked on the managed side.
  /// </summary>
  public bool setLoggingLevel(int level) {
    bool ret = msparserPINVOKE.ms_cronoptions_setLoggingLevel(swigCPtr, level);
    return ret;
  }

  public string getLogFileName() {
    string ret = msparserPINVOKE.ms_cronoptions_getLogFileName(swigCPtr);
    return ret;
  }

  public bool setLogFileName(string fileName) {
    bool ret = msparserPINVOKE.ms_cronoptions_setLogFileName(swigCPtr, fileName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

/*
 * Wraps a native logging monitor: it registers ms_logger handlers, logs messages tagged with a
 * severity and a source, and reads or sets a log mask, either overall or for one source.
 * addLogEventsHandler returns an int id, and lookup and removal both take such an id. Static
 * methods fetch or replace a process-wide default monitor and turn the enum values into text.
 * Wrappers returned for a handler or for the default monitor are created without ownership, so
 * disposing them leaves the native objects in place.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_loggingmonitor : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_loggingmonitor(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_loggingmonitor obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_loggingmonitor obj) {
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

  ~ms_loggingmonitor() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_loggingmonitor(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_loggingmonitor() : this(msparserPINVOKE.new_ms_loggingmonitor(), true) {
  }

  public virtual int addLogEventsHandler(ms_logger logger) {
    int ret = msparserPINVOKE.ms_loggingmonitor_addLogEventsHandler(swigCPtr, ms_logger.getCPtr(logger));
    // A native exception raised while registering is stored as pending and rethrown here, after
    // the call returns.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual bool removeLogEventsHandler(int uid) {
    bool ret = msparserPINVOKE.ms_loggingmonitor_removeLogEventsHandler(swigCPtr, uid);
    return ret;
  }

  public virtual ms_logger getLogEventsHandler(int uid) {
    IntPtr cPtr = msparserPINVOKE.ms_loggingmonitor_getLogEventsHandler(swigCPtr, uid);
    // A zero pointer means no handler for that uid and becomes null; otherwise the wrapper is
    // non-owning, so disposing it does not delete the registered logger.
    ms_logger ret = (cPtr == IntPtr.Zero) ? null : new ms_logger(cPtr, false);
    return ret;
  }

  public virtual int getNumLogEventsHandlers() {
    int ret = msparserPINVOKE.ms_loggingmonitor_getNumLogEventsHandlers(swigCPtr);
    return ret;
  }

  public virtual void logMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    // The enums are passed as their int values; this overload also sends lContextId, which the
    // next overload omits.
    msparserPINVOKE.ms_loggingmonitor_logMessage__SWIG_0(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual void logMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
    msparserPINVOKE.ms_loggingmonitor_logMessage__SWIG_1(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual int getLogMask(uint source) {
    // source is taken as a uint rather than Source_e, so an enum value has to be cast; the
    // parameterless overload reads the mask with no source.
    int ret = msparserPINVOKE.ms_loggingmonitor_getLogMask__SWIG_0(swigCPtr, source);
    return ret;
  }

  public virtual int getLogMask() {
    int ret = msparserPINVOKE.ms_loggingmonitor_getLogMask__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual void setLogMask(int newVal, uint source) {
    msparserPINVOKE.ms_loggingmonitor_setLogMask__SWIG_0(swigCPtr, newVal, source);
  }

  public virtual void setLogMask(int newVal) {
    msparserPINVOKE.ms_loggingmonitor_setLogMask__SWIG_1(swigCPtr, newVal);
  }

  public static ms_loggingmonitor getDefaultMonitor() {
    // The wrapper is non-owning: disposing or finalizing it only zeroes its handle and never
    // deletes the native default monitor.
    ms_loggingmonitor ret = new ms_loggingmonitor(msparserPINVOKE.ms_loggingmonitor_getDefaultMonitor(), false);
    return ret;
  }

  public static void setDefaultMonitor(ms_loggingmonitor loggingMonitor) {
    // A null monitor maps to a zero pointer; any native exception raised here is rethrown as
    // pending.
    msparserPINVOKE.ms_loggingmonitor_setDefaultMonitor(ms_loggingmonitor.getCPtr(loggingMonitor));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public static string messageSourceAsText(ms_loggingmonitor.Source_e eSource) {
    string ret = msparserPINVOKE.ms_loggingmonitor_messageSourceAsText((int)eSource);
    return ret;
  }

  public static string severityAsText(ms_loggingmonitor.Level_e eSeverity) {
    string ret = msparserPINVOKE.ms_loggingmonitor_severityAsText((int)eSeverity);
    return ret;
  }

  /// <summary>
  /// Every nonzero level is a distinct single bit, so levels can be combined with bitwise OR into
  /// one int; for example, LVL_ERROR | LVL_WARNING gives 3.
  /// </summary>
  public enum Level_e {
    LVL_NONE = 0,
    LVL_ERROR = 1,
    LVL_WARNING = 2,
    LVL_INFO = 4,
    LVL_DEBUG1 = 8,
    LVL_DEBUG2 = 16,
    LVL_DEBUG3 = 32
  }

  /// <summary>
  /// Sources are consecutive ids, not bits, so OR-ing them does not keep them apart; for example,
  /// SRC_APPLICATION | SRC_MASCOTSERVER is 3, the same as SRC_MSPARSER.
  /// </summary>
  public enum Source_e {
    SRC_APPLICATION = 1,
    SRC_MASCOTSERVER = 2,
    SRC_MSPARSER = 3,
    SRC_MDRO = 4,
    SRC_MSQUANTLIB = 5,
    SRC_PURIFIERAPI = 6,
    SRC_PURIFIERAPP = 7,
    SRC_DENOVOLIB = 8,
    SRC_VENDORSTART = 100,
    SRC_ALL = 65535
  }

}

}

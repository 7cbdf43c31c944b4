/*
 * Wraps a native scheduled-job record and forwards each call to msparserPINVOKE: an enabled flag,
 * one boolean slot per minute, hour, day of month, month and day of week, a command string, and a
 * string form read through getStringValue. Lifetime handling matches the other wrappers: an owning
 * wrapper deletes its native object once on Dispose or finalization, and swigRelease passes that
 * duty on.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;

public class ms_cronjob : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_cronjob(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_cronjob obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_cronjob obj) {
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

  ~ms_cronjob() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Zero-handle check and flag clearing make repeated calls harmless and keep the native delete to
  /// a single run.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_cronjob(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_cronjob() : this(msparserPINVOKE.new_ms_cronjob__SWIG_0(), true) {
  }

  /// <summary>
  /// Copy constructor: builds a separate native object from src that this wrapper owns; a null src
  /// is passed as a zero handle, and a pending native error is rethrown.
  /// </summary>
  public ms_cronjob(ms_cronjob src) : this(msparserPINVOKE.new_ms_cronjob__SWIG_1(ms_cronjob.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_cronjob_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_cronjob right) {
    msparserPINVOKE.ms_cronjob_copyFrom(swigCPtr, ms_cronjob.getCPtr(right));
  }

  public bool isEnabled() {
    bool ret = msparserPINVOKE.ms_cronjob_isEnabled(swigCPtr);
    return ret;
  }

  public void setEnabled(bool enabled) {
    msparserPINVOKE.ms_cronjob_setEnabled(swigCPtr, enabled);
  }

  /// <summary>
  /// Each is and set pair addresses one slot by int index; no range check on the index is made on
  /// the managed side.
  /// </summary>
  public bool isMinute(int min) {
    bool ret = msparserPINVOKE.ms_cronjob_isMinute(swigCPtr, min);
    return ret;
  }

  /// <summary>
  /// Changes one slot per call, so marking minutes 0 and 30 takes setMinute(0, true) and then
  /// setMinute(30, true).
  /// </summary>
  public void setMinute(int min, bool value) {
    msparserPINVOKE.ms_cronjob_setMinute(swigCPtr, min, value);
  }

  public bool isHour(int hour) {
    bool ret = msparserPINVOKE.ms_cronjob_isHour(swigCPtr, hour);
    return ret;
  }

  public void setHour(int hour, bool value) {
    msparserPINVOKE.ms_cronjob_setHour(swigCPtr, hour, value);
  }

  public bool isDayOfMonth(int day) {
    bool ret = msparserPINVOKE.ms_cronjob_isDayOfMonth(swigCPtr, day);
    return ret;
  }

  public void setDayOfMonth(int day, bool value) {
    msparserPINVOKE.ms_cronjob_setDayOfMonth(swigCPtr, day, value);
  }

  public bool isMonthOfYear(int month) {
    bool ret = msparserPINVOKE.ms_cronjob_isMonthOfYear(swigCPtr, month);
    return ret;
  }

  public void setMonthOfYear(int month, bool value) {
    msparserPINVOKE.ms_cronjob_setMonthOfYear(swigCPtr, month, value);
  }

  public bool isDayOfWeek(int day) {
    bool ret = msparserPINVOKE.ms_cronjob_isDayOfWeek(swigCPtr, day);
    return ret;
  }

  public void setDayOfWeek(int day, bool value) {
    msparserPINVOKE.ms_cronjob_setDayOfWeek(swigCPtr, day, value);
  }

  public string getCommandStr() {
    string ret = msparserPINVOKE.ms_cronjob_getCommandStr(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike most string setters here, no pending-exception check follows this call.
  /// </summary>
  public void setCommandStr(string str) {
    msparserPINVOKE.ms_cronjob_setCommandStr(swigCPtr, str);
  }

  /// <summary>
  /// Read-only: there is no matching setter, so change the individual fields and read it again.
  /// </summary>
  public string getStringValue() {
    string ret = msparserPINVOKE.ms_cronjob_getStringValue(swigCPtr);
    return ret;
  }

}

}

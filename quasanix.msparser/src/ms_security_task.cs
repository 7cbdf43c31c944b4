/*
 * Wraps a native security task object behind a P/Invoke layer, so C# code can read and set its ID,
 * constant name, notes, description, parameter type and typed parameter lists, and ask whether a
 * value is permitted. Each accessor passes the held native pointer to a matching msparserPINVOKE
 * function. Calls that pass strings or another object then check for an exception recorded on the
 * native side and rethrow it here. Only an owning wrapper deletes the native object, on Dispose or
 * finalization, and swigRelease hands that ownership to the caller.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_security_task : IDisposable {
  /// <summary>
  /// HandleRef keeps this wrapper reachable by the garbage collector for the length of each native
  /// call that uses the raw pointer.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object; false for a borrowed pointer, which is
  /// only zeroed on disposal.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_security_task(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so native functions receive a null pointer instead of
  /// this method throwing.
  /// </summary>
  internal static HandleRef getCPtr(ms_security_task obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Refuses when the wrapper does not own the memory. Clearing the flag before Dispose makes
  /// Dispose zero the pointer without deleting it, so the returned pointer stays valid and the
  /// caller now owns it.
  /// </summary>
  internal static HandleRef swigRelease(ms_security_task obj) {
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

  ~ms_security_task() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock keeps an explicit Dispose and the finalizer from both deleting. The flag is cleared
    // before the delete, so a repeated call finds nothing owned.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_security_task(swigCPtr);
        }
        // The handle is zeroed whether or not it was owned, so later accessor calls pass a null
        // pointer.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_security_task() : this(msparserPINVOKE.new_ms_security_task__SWIG_0(), true) {
  }

  /// <summary>
  /// The new wrapper owns the native copy. A null src is passed as a zero handle, and any native
  /// error is rethrown after construction.
  /// </summary>
  public ms_security_task(ms_security_task src) : this(msparserPINVOKE.new_ms_security_task__SWIG_1(ms_security_task.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getID() {
    int ret = msparserPINVOKE.ms_security_task_getID(swigCPtr);
    return ret;
  }

  public void setID(int id) {
    msparserPINVOKE.ms_security_task_setID(swigCPtr, id);
  }

  public string getConstantName() {
    string ret = msparserPINVOKE.ms_security_task_getConstantName(swigCPtr);
    return ret;
  }

  public void setConstantName(string value) {
    msparserPINVOKE.ms_security_task_setConstantName(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getNotes() {
    string ret = msparserPINVOKE.ms_security_task_getNotes(swigCPtr);
    return ret;
  }

  public void setNotes(string value) {
    msparserPINVOKE.ms_security_task_setNotes(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_security_task_getDescription(swigCPtr);
    return ret;
  }

  public void setDescription(string value) {
    msparserPINVOKE.ms_security_task_setDescription(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_security_task.paramType getType() {
    // Casting an out-of-range native integer gives an unnamed paramType value rather than an
    // exception.
    ms_security_task.paramType ret = (ms_security_task.paramType)msparserPINVOKE.ms_security_task_getType(swigCPtr);
    return ret;
  }

  public void setType(ms_security_task.paramType value) {
    msparserPINVOKE.ms_security_task_setType(swigCPtr, (int)value);
  }

  public void clearParams() {
    msparserPINVOKE.ms_security_task_clearParams(swigCPtr);
  }

  public void setParams(string value) {
    msparserPINVOKE.ms_security_task_setParams(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool addLongParam(int value) {
    bool ret = msparserPINVOKE.ms_security_task_addLongParam(swigCPtr, value);
    return ret;
  }

  public bool addDoubleParam(double value) {
    bool ret = msparserPINVOKE.ms_security_task_addDoubleParam(swigCPtr, value);
    return ret;
  }

  public bool addStringParam(string value) {
    bool ret = msparserPINVOKE.ms_security_task_addStringParam(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectorl getLongParams() {
    // The wrapper is created as owner, so disposing the returned vector deletes its native
    // storage, not this task's.
    vectorl ret = new vectorl(msparserPINVOKE.ms_security_task_getLongParams(swigCPtr), true);
    return ret;
  }

  public vectord getDoubleParams() {
    vectord ret = new vectord(msparserPINVOKE.ms_security_task_getDoubleParams(swigCPtr), true);
    return ret;
  }

  public VectorString getStringParams() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_security_task_getStringParams(swigCPtr), true);
    return ret;
  }

  public string getAllParamsAsString() {
    string ret = msparserPINVOKE.ms_security_task_getAllParamsAsString(swigCPtr);
    return ret;
  }

  public bool isPermitted() {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The answer comes entirely from the native side; the C# layer only forwards the value.
  /// </summary>
  public bool isPermitted_long(int value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_long(swigCPtr, value);
    return ret;
  }

  public bool isPermitted_double(double value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_double(swigCPtr, value);
    return ret;
  }

  public bool isPermitted_string(string value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_string(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Values are sent to native code as plain integers by setType, so each number must match the
  /// native enumeration.
  /// </summary>
  public enum paramType {
    TYPE_BOOL = 0,
    TYPE_EQ_LONG = 1,
    TYPE_LTE_LONG = 2,
    TYPE_GTE_LONG = 3,
    TYPE_LONG_ARRAY = 4,
    TYPE_EQ_DOUBLE = 5,
    TYPE_LTE_DOUBLE = 6,
    TYPE_GTE_DOUBLE = 7,
    TYPE_DOUBLE_ARRAY = 8,
    TYPE_EQ_STRING = 9,
    TYPE_STRING_ARRAY = 10,
    TYPE_USERS_ARRAY = 11,
    TYPE_ALL_USERS_ARRAY = 12
  }

}

}

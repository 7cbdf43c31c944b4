/*
 * Wraps a single native parse rule, reached through msparserPINVOKE, and exposes its availability
 * flag and rule string. It has no base class, so it keeps the ownership flag itself and implements
 * IDisposable with a finalizer. Instances from the public constructors own their native rule,
 * while those made with ownership false, as ms_parseoptions.getParseRule does, only refer to one.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_parserule : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native rule; swigRelease and Dispose clear it before
  /// they give up or delete the object.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_parserule(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_parserule obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_parserule obj) {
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
  /// The finalizer passes false, so an owned native rule is still deleted when the wrapper was
  /// never disposed.
  /// </summary>
  ~ms_parserule() {
    Dispose(false);
  }

  /// <summary>
  /// After an explicit Dispose the finalizer is suppressed, so the object is not queued for a
  /// second, redundant pass.
  /// </summary>
  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock and the zero-handle check make disposal idempotent, and the flag is cleared before
  /// the delete.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_parserule(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_parserule() : this(msparserPINVOKE.new_ms_parserule__SWIG_0(), true) {
  }

  /// <summary>
  /// A pending native exception from the copy is rethrown; a null src is passed as a zero pointer.
  /// </summary>
  public ms_parserule(ms_parserule src) : this(msparserPINVOKE.new_ms_parserule__SWIG_1(ms_parserule.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_parserule_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_parserule right) {
    msparserPINVOKE.ms_parserule_copyFrom(swigCPtr, ms_parserule.getCPtr(right));
  }

  public bool isAvailable() {
    bool ret = msparserPINVOKE.ms_parserule_isAvailable(swigCPtr);
    return ret;
  }

  public void setAvailable(bool value) {
    msparserPINVOKE.ms_parserule_setAvailable(swigCPtr, value);
  }

  public string getRuleStr() {
    string ret = msparserPINVOKE.ms_parserule_getRuleStr(swigCPtr);
    return ret;
  }

  public void setRuleStr(string str) {
    msparserPINVOKE.ms_parserule_setRuleStr(swigCPtr, str);
  }

}

}

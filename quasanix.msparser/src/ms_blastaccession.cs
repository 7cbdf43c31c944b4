/*
 * Manages one native blast-accession object through a disposable wrapper: public constructors
 * create and own it, getters and setters forward to it, and Dispose or the finalizer deletes it at
 * most once.
 */
namespace quasanix.msparser;

using System;
using System.Runtime.InteropServices;

public class ms_blastaccession : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native object; swigRelease and Dispose clear it before
  /// anything else can delete it again.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_blastaccession(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_blastaccession obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership out: throws unless owned, clears the flag, disposes to zero the handle,
  /// and returns the handle saved beforehand.
  /// </summary>
  internal static HandleRef swigRelease(ms_blastaccession obj) {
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
  /// Runs for wrappers never disposed explicitly, deleting the native object through Dispose(false)
  /// if still owned.
  /// </summary>
  ~ms_blastaccession() {
    Dispose(false);
  }

  /// <summary>
  /// After explicit disposal the native object is already handled, so SuppressFinalize stops the
  /// finalizer from running Dispose again.
  /// </summary>
  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_blastaccession(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_blastaccession() : this(msparserPINVOKE.new_ms_blastaccession__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src reaches native code as a zero pointer; a pending error is rethrown after this
  /// wrapper already owns the new object.
  /// </summary>
  public ms_blastaccession(ms_blastaccession src) : this(msparserPINVOKE.new_ms_blastaccession__SWIG_1(getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_blastaccession_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_blastaccession right) {
    msparserPINVOKE.ms_blastaccession_copyFrom(swigCPtr, getCPtr(right));
  }

  public bool isUseRegex() {
    bool ret = msparserPINVOKE.ms_blastaccession_isUseRegex(swigCPtr);
    return ret;
  }

  public void setUseRegex(bool flag) {
    msparserPINVOKE.ms_blastaccession_setUseRegex(swigCPtr, flag);
  }

  public int getMinLength() {
    int ret = msparserPINVOKE.ms_blastaccession_getMinLength(swigCPtr);
    return ret;
  }

  public void setMinLength(int value) {
    msparserPINVOKE.ms_blastaccession_setMinLength(swigCPtr, value);
  }

  public string getStart() {
    string ret = msparserPINVOKE.ms_blastaccession_getStart(swigCPtr);
    return ret;
  }

  public string getStop() {
    string ret = msparserPINVOKE.ms_blastaccession_getStop(swigCPtr);
    return ret;
  }

}

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Base of the wrappers whose native classes carry error state (ms_datfile, ms_processors, ...).
/// It owns the upcast pointer its subclasses hand it. Subclasses override either Dispose() or
/// Dispose(bool); both end here, where the base pointer is released.
/// </summary>
public class ms_errors : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// Shared with the subclasses: a subclass clears it before it deletes the native object, so this
  /// level does not delete it a second time.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_errors(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_errors obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_errors obj) {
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

  ~ms_errors() {
    Dispose(false);
  }

  public virtual void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_errors(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }
}

}

/*
 * Wraps a native options section as a subclass of ms_customproperty, forwarding copy, reset and
 * the availability setting to native code through a typed handle. Disposal deletes the native
 * object only when the wrapper owns it, then hands on to the base class.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_unigeneoptions : ms_customproperty {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the upcast view of the same native object along with the ownership flag, so
  /// inherited property calls and these calls act on one object.
  /// </summary>
  internal ms_unigeneoptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_unigeneoptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_unigeneoptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_unigeneoptions obj) {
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
  /// Clears ownership before the delete and zeroes the handle, so a repeat call or the base's own
  /// Dispose does not free the object again through this path.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_unigeneoptions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_unigeneoptions() : this(msparserPINVOKE.new_ms_unigeneoptions__SWIG_0(), true) {
  }

  public ms_unigeneoptions(ms_unigeneoptions src) : this(msparserPINVOKE.new_ms_unigeneoptions__SWIG_1(ms_unigeneoptions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public  void copyFrom(ms_unigeneoptions right) {
    msparserPINVOKE.ms_unigeneoptions_copyFrom(swigCPtr, ms_unigeneoptions.getCPtr(right));
  }

  /// <summary>
  /// Virtual here, so a subclass can override the reset.
  /// </summary>
  public virtual void defaultValues() {
    msparserPINVOKE.ms_unigeneoptions_defaultValues(swigCPtr);
  }

  /// <summary>
  /// The availability flag is read from native code on each call; setSectionAvailable below writes
  /// it back.
  /// </summary>
  public  bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_unigeneoptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public  void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_unigeneoptions_setSectionAvailable(swigCPtr, value);
  }

}

}

/*
 * Wraps a native crosslinking settings object derived from ms_crosslinking_parameters, with the
 * same lifetime rules as the sibling wrappers: constructors that create the native object mark it
 * owned, Dispose deletes only what is owned, and swigRelease transfers ownership out. Its schema
 * getters return the strings the native side reports for this type.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_settings : ms_crosslinking_parameters {
  private HandleRef swigCPtr;

  internal ms_crosslinking_settings(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_settings_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_settings obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      // Locking and zeroing the handle make Dispose repeatable: a second call sees a zero handle
      // and only forwards to base.Dispose.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_settings(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  internal static HandleRef swigRelease(ms_crosslinking_settings obj) {
    if (obj != null) {
      // Releasing a wrapper that does not own its object throws, because the caller would
      // otherwise receive a pointer it has no right to free.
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

  public ms_crosslinking_settings() : this(msparserPINVOKE.new_ms_crosslinking_settings__SWIG_0(), true) {
  }

  public ms_crosslinking_settings(ms_crosslinking_settings src) : this(msparserPINVOKE.new_ms_crosslinking_settings__SWIG_1(ms_crosslinking_settings.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Unlike the copy constructor, no pending-exception check follows this call or copyFrom.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_settings_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_settings right) {
    msparserPINVOKE.ms_crosslinking_settings_copyFrom(swigCPtr, ms_crosslinking_settings.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_settings_getSchemaType(swigCPtr);
    return ret;
  }

  public override string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_settings_getParameterSchemaType(swigCPtr);
    return ret;
  }

}

}

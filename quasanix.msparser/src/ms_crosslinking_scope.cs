/*
 * Wraps a native crosslinking scope object, a kind of ms_crosslinking_parameters, so .NET code can
 * create, copy and query it through msparserPINVOKE. The wrapper keeps its own handle alongside
 * the upcast one held by the base, owns the native objects its public constructors create, frees
 * them in Dispose and can surrender them through swigRelease.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_scope : ms_crosslinking_parameters {
  private HandleRef swigCPtr;

  internal ms_crosslinking_scope(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_scope_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so callers can pass null straight through to the native
  /// calls.
  /// </summary>
  internal static HandleRef getCPtr(ms_crosslinking_scope obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_scope(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  internal static HandleRef swigRelease(ms_crosslinking_scope obj) {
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

  public ms_crosslinking_scope() : this(msparserPINVOKE.new_ms_crosslinking_scope__SWIG_0(), true) {
  }

  public ms_crosslinking_scope(ms_crosslinking_scope src) : this(msparserPINVOKE.new_ms_crosslinking_scope__SWIG_1(ms_crosslinking_scope.getCPtr(src)), true) {
    // The check runs after construction so that an error raised while building from src is
    // rethrown as a .NET exception rather than left pending.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_scope_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_scope right) {
    msparserPINVOKE.ms_crosslinking_scope_copyFrom(swigCPtr, ms_crosslinking_scope.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_scope_getSchemaType(swigCPtr);
    return ret;
  }

  public override string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_scope_getParameterSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native option set, reached through msparserPINVOKE, that carries an availability flag
 * and an indexed list of ms_parserule entries. Rules are read, replaced, dropped or cleared by
 * index, and findOrAddParseRule takes a rule string plus a bool pointer wrapper and returns an
 * int. Rules handed out by getParseRule do not own their native storage. The options object itself
 * is owned by the wrapper whenever one of its public constructors made it, and ms_customproperty
 * is the base whose part is released after this class's own.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_parseoptions : ms_customproperty {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the ms_customproperty upcast of the pointer, while swigCPtr keeps the
  /// ms_parseoptions pointer used by the calls below.
  /// </summary>
  internal ms_parseoptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_parseoptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_parseoptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Ownership moves to the caller: the flag is cleared first so Dispose leaves the native object
  /// alive.
  /// </summary>
  internal static HandleRef swigRelease(ms_parseoptions obj) {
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
  /// Deletes the native object only if still owned, resets the handle so later calls see zero, then
  /// always runs the base disposal.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_parseoptions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public ms_parseoptions() : this(msparserPINVOKE.new_ms_parseoptions__SWIG_0(), true) {
  }

  /// <summary>
  /// A pending native exception from the copy is rethrown; getCPtr turns a null src into a zero
  /// pointer.
  /// </summary>
  public ms_parseoptions(ms_parseoptions src) : this(msparserPINVOKE.new_ms_parseoptions__SWIG_1(ms_parseoptions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_parseoptions_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_parseoptions right) {
    msparserPINVOKE.ms_parseoptions_copyFrom(swigCPtr, ms_parseoptions.getCPtr(right));
  }

  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_parseoptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_parseoptions_setSectionAvailable(swigCPtr, value);
  }

  public int getNumberOfParseRules() {
    int ret = msparserPINVOKE.ms_parseoptions_getNumberOfParseRules(swigCPtr);
    return ret;
  }

  public void clearParseRules() {
    msparserPINVOKE.ms_parseoptions_clearParseRules(swigCPtr);
  }

  /// <summary>
  /// A zero pointer from the native call becomes null. Otherwise the wrapper is built with
  /// ownership false, so disposing it never deletes the native rule.
  /// </summary>
  public ms_parserule getParseRule(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_parseoptions_getParseRule(swigCPtr, index);
    ms_parserule ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The rule is passed by handle, and a null rule becomes a zero pointer.
  /// </summary>
  public void setParseRule(int index, ms_parserule rule) {
    msparserPINVOKE.ms_parseoptions_setParseRule(swigCPtr, index, ms_parserule.getCPtr(rule));
  }

  public void dropParseRule(int index) {
    msparserPINVOKE.ms_parseoptions_dropParseRule(swigCPtr, index);
  }

  /// <summary>
  /// The native call receives added as a raw pointer wrapper and may write through it; a pending
  /// native exception is rethrown before ret is returned.
  /// </summary>
  public int findOrAddParseRule(string rule, SWIGTYPE_p_bool added) {
    int ret = msparserPINVOKE.ms_parseoptions_findOrAddParseRule(swigCPtr, rule, SWIGTYPE_p_bool.getCPtr(added));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

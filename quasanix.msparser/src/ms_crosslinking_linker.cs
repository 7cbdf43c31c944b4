/*
 * Wraps a native crosslinking linker so managed code can read and edit it. Each public method
 * passes the stored native handle to a matching msparserPINVOKE entry point and returns the result
 * unchanged. The wrapper exposes a mod file name through have, get, set and drop calls, and two
 * indexed lists, monolinks and does-not-pair-with entries, each with count, clear, append, get,
 * update and delete calls. Items read back from the lists are non-owning wrappers, while objects
 * made with the public constructors own their native memory and free it in Dispose.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_linker : ms_xml_IValidatable {
  /// <summary>
  /// Holds this class's own native pointer, while the base constructor receives the upcast pointer.
  /// HandleRef keeps the wrapper from being collected while a native call is still using the
  /// pointer. Dispose resets it to a zero handle.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object. The public constructors pass
  /// true, and the list getters pass false.
  /// </summary>
  internal ms_crosslinking_linker(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_linker_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_linker obj) {
    // A null wrapper becomes a zero handle, so the native side receives a null pointer instead of
    // this method throwing.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller. The handle is read before Dispose because Dispose zeroes
  /// swigCPtr. The flag is cleared first so Dispose skips the delete and only drops the handle. A
  /// wrapper that does not own its memory throws ApplicationException, and null yields a zero
  /// handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_linker obj) {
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

  protected override void Dispose(bool disposing) {
    // The lock serialises Dispose calls on one wrapper. Zeroing the handle makes any later call
    // skip the native branch, so the delete runs at most once.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        // Borrowed wrappers reach here with the flag false, so they drop their handle and leave
        // the native object alone.
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_linker(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // The base class is disposed on every path, including a repeat call that finds a zero
      // handle.
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_linker() : this(msparserPINVOKE.new_ms_crosslinking_linker__SWIG_0(), true) {
  }

  /// <summary>
  /// The native copy runs inside this(...) and the new wrapper takes ownership of the returned
  /// pointer before any pending native exception is rethrown here.
  /// </summary>
  public ms_crosslinking_linker(ms_crosslinking_linker src) : this(msparserPINVOKE.new_ms_crosslinking_linker__SWIG_1(ms_crosslinking_linker.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_linker_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_linker right) {
    // A null argument is sent as a zero pointer.
    msparserPINVOKE.ms_crosslinking_linker_copyFrom(swigCPtr, ms_crosslinking_linker.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linker_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_linker_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_linker_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveModFileName() {
    bool ret = msparserPINVOKE.ms_crosslinking_linker_haveModFileName(swigCPtr);
    return ret;
  }

  public string getModFileName() {
    string ret = msparserPINVOKE.ms_crosslinking_linker_getModFileName(swigCPtr);
    return ret;
  }

  public void setModFileName(string value) {
    msparserPINVOKE.ms_crosslinking_linker_setModFileName(swigCPtr, value);
  }

  public void dropModFileName() {
    msparserPINVOKE.ms_crosslinking_linker_dropModFileName(swigCPtr);
  }

  public string getModFileNameSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linker_getModFileNameSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfMonoLinks() {
    int ret = msparserPINVOKE.ms_crosslinking_linker_getNumberOfMonoLinks(swigCPtr);
    return ret;
  }

  public void clearMonoLinks() {
    msparserPINVOKE.ms_crosslinking_linker_clearMonoLinks(swigCPtr);
  }

  public void appendMonoLink(ms_crosslinking_monolink item) {
    msparserPINVOKE.ms_crosslinking_linker_appendMonoLink(swigCPtr, ms_crosslinking_monolink.getCPtr(item));
  }

  /// <summary>
  /// A zero pointer comes back as null. Any other pointer gets a new wrapper with ownership false,
  /// so disposing it never deletes the monolink. Each call builds a separate wrapper object.
  /// </summary>
  public ms_crosslinking_monolink getMonoLinkByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_linker_getMonoLinkByNumber(swigCPtr, idx);
    ms_crosslinking_monolink ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_monolink(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The item goes through getCPtr, so a null monolink arrives as a null pointer. The native bool
  /// result is returned as is.
  /// </summary>
  public bool updateMonoLinkByNumber(int idx, ms_crosslinking_monolink monolink) {
    bool ret = msparserPINVOKE.ms_crosslinking_linker_updateMonoLinkByNumber(swigCPtr, idx, ms_crosslinking_monolink.getCPtr(monolink));
    return ret;
  }

  public bool deleteMonoLinkByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_linker_deleteMonoLinkByNumber(swigCPtr, idx);
    return ret;
  }

  public string getMonoLinkSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linker_getMonoLinkSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfDoesNotPairWiths() {
    int ret = msparserPINVOKE.ms_crosslinking_linker_getNumberOfDoesNotPairWiths(swigCPtr);
    return ret;
  }

  public void clearDoesNotPairWiths() {
    msparserPINVOKE.ms_crosslinking_linker_clearDoesNotPairWiths(swigCPtr);
  }

  public void appendDoesNotPairWith(ms_crosslinking_does_not_pair_with item) {
    msparserPINVOKE.ms_crosslinking_linker_appendDoesNotPairWith(swigCPtr, ms_crosslinking_does_not_pair_with.getCPtr(item));
  }

  /// <summary>
  /// Follows the same rule as getMonoLinkByNumber: zero gives null, otherwise a fresh non-owning
  /// wrapper.
  /// </summary>
  public ms_crosslinking_does_not_pair_with getDoesNotPairWithByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_linker_getDoesNotPairWithByNumber(swigCPtr, idx);
    ms_crosslinking_does_not_pair_with ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_does_not_pair_with(cPtr, false);
    return ret;
  }

  public bool updateDoesNotPairWithByNumber(int idx, ms_crosslinking_does_not_pair_with does_not_pair_with) {
    bool ret = msparserPINVOKE.ms_crosslinking_linker_updateDoesNotPairWithByNumber(swigCPtr, idx, ms_crosslinking_does_not_pair_with.getCPtr(does_not_pair_with));
    return ret;
  }

  public bool deleteDoesNotPairWithByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_linker_deleteDoesNotPairWithByNumber(swigCPtr, idx);
    return ret;
  }

  public string getDoesNotPairWithSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linker_getDoesNotPairWithSchemaType(swigCPtr);
    return ret;
  }

}

}

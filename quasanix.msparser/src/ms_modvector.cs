/*
 * Wraps a native list of modifications. With no base wrapper class, it keeps its own ownership
 * flag and IDisposable handling. A list can start empty, be copied from another ms_modvector, or
 * be filled from a unimod modification and its configfile. Items are appended, counted, cleared,
 * or looked up by number or name, and lookups return non-owning ms_modification wrappers or null.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_modvector : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native list. It is protected so derived wrappers share
  /// it.
  /// </summary>
  protected bool swigCMemOwn;
  internal ms_modvector(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_modvector obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_modvector obj) {
    if (obj != null) {
      // Only an owning wrapper can give up its pointer. Clearing the flag before Dispose keeps the
      // native list alive for the caller.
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

  ~ms_modvector() {
    // The finalizer passes false and still frees an owned native list if Dispose was never called.
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // Suppressing finalization after an explicit Dispose stops the finalizer from running
    // Dispose(false) later.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          // The flag is cleared before the delete, so a second Dispose cannot free the list again.
          msparserPINVOKE.delete_ms_modvector(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_modvector() : this(msparserPINVOKE.new_ms_modvector__SWIG_0(), true) {
  }

  public ms_modvector(ms_modvector src) : this(msparserPINVOKE.new_ms_modvector__SWIG_1(ms_modvector.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_modvector(ms_umod_modification src, ms_umod_configfile umod_file) : this(msparserPINVOKE.new_ms_modvector__SWIG_2(ms_umod_modification.getCPtr(src), ms_umod_configfile.getCPtr(umod_file)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_modvector right) {
    msparserPINVOKE.ms_modvector_copyFrom__SWIG_0(swigCPtr, ms_modvector.getCPtr(right));
  }

  public void copyFrom(ms_umod_modification right, ms_umod_configfile umod_file) {
    msparserPINVOKE.ms_modvector_copyFrom__SWIG_1(swigCPtr, ms_umod_modification.getCPtr(right), ms_umod_configfile.getCPtr(umod_file));
  }

  public int getNumberOfModifications() {
    int ret = msparserPINVOKE.ms_modvector_getNumberOfModifications(swigCPtr);
    return ret;
  }

  public void clearModifications() {
    msparserPINVOKE.ms_modvector_clearModifications(swigCPtr);
  }

  public void appendModification(ms_modification item) {
    msparserPINVOKE.ms_modvector_appendModification(swigCPtr, ms_modification.getCPtr(item));
  }

  public void appendModifications(ms_modvector right) {
    msparserPINVOKE.ms_modvector_appendModifications(swigCPtr, ms_modvector.getCPtr(right));
    // Any pending native error from merging the other list is rethrown here.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_modification getModificationByNumber(int numMod) {
    IntPtr cPtr = msparserPINVOKE.ms_modvector_getModificationByNumber(swigCPtr, numMod);
    // Null for a zero pointer. Otherwise the wrapper does not own the entry, so disposing it
    // leaves the list unchanged.
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    return ret;
  }

  public ms_modification getModificationByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_modvector_getModificationByName(swigCPtr, name);
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    // The wrapper is built before the pending check, so a native error from the name lookup throws
    // instead of returning it.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

/*
 * Wraps a native list of ms_linker_site values with push and pop, indexed get and set, bulk copy,
 * append and swap, plus queries on the variable-modification indices its sites carry. It also
 * stores two lengths, one for the alpha side and one for the beta side, which are set together and
 * read back separately. Elements pass by pointer: push and set hand over a site's pointer, while
 * pop and get wrap the returned pointer in a new owning ms_linker_site, so each returned site is
 * released by its own Dispose or finalizer, independently of the vector.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_linker_site_vector : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_linker_site_vector(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_linker_site_vector obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_linker_site_vector obj) {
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

  ~ms_linker_site_vector() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_linker_site_vector(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_linker_site_vector() : this(msparserPINVOKE.new_ms_linker_site_vector__SWIG_0(), true) {
  }

  /// <summary>
  /// The new vector owns its native copy; a pending exception raised by the copy is rethrown only
  /// after the wrapper is built.
  /// </summary>
  public ms_linker_site_vector(ms_linker_site_vector src) : this(msparserPINVOKE.new_ms_linker_site_vector__SWIG_1(ms_linker_site_vector.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_linker_site_vector src) {
    msparserPINVOKE.ms_linker_site_vector_copyFrom(swigCPtr, ms_linker_site_vector.getCPtr(src));
  }

  public void append(ms_linker_site_vector src) {
    msparserPINVOKE.ms_linker_site_vector_append(swigCPtr, ms_linker_site_vector.getCPtr(src));
    // append, push, set and swap can leave a native exception pending, which is rethrown here once
    // the call has returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int size() {
    int ret = msparserPINVOKE.ms_linker_site_vector_size(swigCPtr);
    return ret;
  }

  public bool empty() {
    bool ret = msparserPINVOKE.ms_linker_site_vector_empty(swigCPtr);
    return ret;
  }

  public void push(ms_linker_site linkerSite) {
    msparserPINVOKE.ms_linker_site_vector_push(swigCPtr, ms_linker_site.getCPtr(linkerSite));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_linker_site pop() {
    // The result is wrapped with ownership true, so its Dispose passes that pointer to
    // delete_ms_linker_site.
    ms_linker_site ret = new ms_linker_site(msparserPINVOKE.ms_linker_site_vector_pop(swigCPtr), true);
    return ret;
  }

  public ms_linker_site get(int idx) {
    // Same ownership as pop; idx is not range-checked on this side, so the check is left to the
    // native call.
    ms_linker_site ret = new ms_linker_site(msparserPINVOKE.ms_linker_site_vector_get(swigCPtr, idx), true);
    return ret;
  }

  public void set(int idx, ms_linker_site linkerSite) {
    msparserPINVOKE.ms_linker_site_vector_set(swigCPtr, idx, ms_linker_site.getCPtr(linkerSite));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clear() {
    msparserPINVOKE.ms_linker_site_vector_clear(swigCPtr);
  }

  public void swap(ms_linker_site_vector right) {
    msparserPINVOKE.ms_linker_site_vector_swap(swigCPtr, ms_linker_site_vector.getCPtr(right));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool containsVarModIdx(int idx) {
    bool ret = msparserPINVOKE.ms_linker_site_vector_containsVarModIdx(swigCPtr, idx);
    return ret;
  }

  public int getVarModIdxOfLinkedSite(ms_peptide.PSM psmComponent, int i) {
    // psmComponent crosses as its int value, and i is passed through unchanged.
    int ret = msparserPINVOKE.ms_linker_site_vector_getVarModIdxOfLinkedSite(swigCPtr, (int)psmComponent, i);
    return ret;
  }

  public int getAlphaVarModsStrLength() {
    int ret = msparserPINVOKE.ms_linker_site_vector_getAlphaVarModsStrLength(swigCPtr);
    return ret;
  }

  public int getBetaVarModsStrLength() {
    int ret = msparserPINVOKE.ms_linker_site_vector_getBetaVarModsStrLength(swigCPtr);
    return ret;
  }

  public void setVarModsStrLengths(int alphaVarModsLen, int betaVarModsLen) {
    // Both lengths are stored by this single call and read back through getAlphaVarModsStrLength
    // and getBetaVarModsStrLength.
    msparserPINVOKE.ms_linker_site_vector_setVarModsStrLengths(swigCPtr, alphaVarModsLen, betaVarModsLen);
  }

  public string stringify() {
    string ret = msparserPINVOKE.ms_linker_site_vector_stringify(swigCPtr);
    return ret;
  }
}

}

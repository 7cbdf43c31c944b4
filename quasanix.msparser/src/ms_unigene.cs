/*
 * Gives lookup access to a native UniGene index; there is no public constructor, so instances come
 * only from the internal constructor. Queries go straight to native code, and disposal deletes the
 * native object only when this wrapper owns it.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_unigene : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_unigene(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_unigene obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_unigene obj) {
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

  ~ms_unigene() {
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
          msparserPINVOKE.delete_ms_unigene(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// A zero pointer from native code becomes null; any other result is wrapped without ownership,
  /// so disposing the entry never deletes native storage.
  /// </summary>
  public virtual ms_unigene_entry findEntry(string id) {
    IntPtr cPtr = msparserPINVOKE.ms_unigene_findEntry(swigCPtr, id);
    ms_unigene_entry ret = (cPtr == IntPtr.Zero) ? null : new ms_unigene_entry(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Takes an accession and an index and returns the native string unchanged; a native failure is
  /// rethrown by the pending-exception check.
  /// </summary>
  public virtual string getUnigeneForAccession(string accession, int index) {
    string ret = msparserPINVOKE.ms_unigene_getUnigeneForAccession(swigCPtr, accession, index);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

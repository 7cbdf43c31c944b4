/*
 * Wraps a native record that holds four string settings (modifications, enzymes, frequencies and
 * node list), each set through a parameter named filename. It derives from ms_customproperty,
 * gives that base an upcast form of the same pointer, and keeps the original for its own P/Invoke
 * calls. defaultValues and copyFrom overwrite the native state in place rather than creating a new
 * object.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_mascotfiles : ms_customproperty {
    private HandleRef swigCPtr;

    /// <summary>
    /// The base gets the ms_mascotfiles_SWIGUpcast result and keeps cMemoryOwn as swigCMemOwn,
    /// which Dispose here reads and clears.
    /// </summary>
    internal ms_mascotfiles(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotfiles_SWIGUpcast(cPtr), cMemoryOwn) {
      swigCPtr = new HandleRef(this, cPtr);
    }

    internal static HandleRef getCPtr(ms_mascotfiles obj) {
      return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
    }

    internal static HandleRef swigRelease(ms_mascotfiles obj) {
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
    /// Ownership is cleared here before base.Dispose runs, so the base only zeroes its handle and
    /// the shared native object is deleted once.
    /// </summary>
    protected override void Dispose(bool disposing) {
      lock(this) {
        if(swigCPtr.Handle != IntPtr.Zero) {
          if (swigCMemOwn) {
            swigCMemOwn = false;
            msparserPINVOKE.delete_ms_mascotfiles(swigCPtr);
          }
          swigCPtr = new HandleRef(null, IntPtr.Zero);
        }
        base.Dispose(disposing);
      }
    }

    public ms_mascotfiles() : this(msparserPINVOKE.new_ms_mascotfiles__SWIG_0(), true) {
    }

    public ms_mascotfiles(ms_mascotfiles src) : this(msparserPINVOKE.new_ms_mascotfiles__SWIG_1(ms_mascotfiles.getCPtr(src)), true) {
      // The copy is already wrapped and owned when a pending native exception is rethrown.
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public void defaultValues() {
      msparserPINVOKE.ms_mascotfiles_defaultValues(swigCPtr);
    }

    public void copyFrom(ms_mascotfiles right) {
      // A null right arrives as a zero pointer through getCPtr.
      msparserPINVOKE.ms_mascotfiles_copyFrom(swigCPtr, ms_mascotfiles.getCPtr(right));
    }

    public string getModifications() {
      // The string is fetched afresh from the native object on each call; nothing is cached on
      // this side.
      string ret = msparserPINVOKE.ms_mascotfiles_getModifications(swigCPtr);
      return ret;
    }

    public void setModifications(string filename) {
      msparserPINVOKE.ms_mascotfiles_setModifications(swigCPtr, filename);
    }

    public string getEnzymes() {
      string ret = msparserPINVOKE.ms_mascotfiles_getEnzymes(swigCPtr);
      return ret;
    }

    public void setEnzymes(string filename) {
      msparserPINVOKE.ms_mascotfiles_setEnzymes(swigCPtr, filename);
    }

    public string getFrequencies() {
      string ret = msparserPINVOKE.ms_mascotfiles_getFrequencies(swigCPtr);
      return ret;
    }

    public void setFrequencies(string filename) {
      msparserPINVOKE.ms_mascotfiles_setFrequencies(swigCPtr, filename);
    }

    public string getNodeListFile() {
      string ret = msparserPINVOKE.ms_mascotfiles_getNodeListFile(swigCPtr);
      return ret;
    }

    public void setNodeListFile(string filename) {
      msparserPINVOKE.ms_mascotfiles_setNodeListFile(swigCPtr, filename);
    }
}

}

/*
 * Holds a native record pairing a taxonomy node file name with its format, with getters and
 * setters that forward to the native object. It has no base class, unlike the other wrappers here.
 * So it keeps its own swigCMemOwn flag and implements the full dispose pattern, including a
 * finalizer.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxnodesfiles : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native object. swigRelease and Dispose clear it before
  /// anything else can delete it twice.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_taxnodesfiles(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_taxnodesfiles obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_taxnodesfiles obj) {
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
  /// The finalizer frees an owned native object when Dispose was never called.
  /// </summary>
  ~ms_taxnodesfiles() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // After an explicit Dispose the native object is already handled, so the finalizer is
    // suppressed.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_taxnodesfiles(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_taxnodesfiles() : this(msparserPINVOKE.new_ms_taxnodesfiles__SWIG_0(), true) {
  }

  public ms_taxnodesfiles(ms_taxnodesfiles src) : this(msparserPINVOKE.new_ms_taxnodesfiles__SWIG_1(ms_taxnodesfiles.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_taxnodesfiles_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_taxnodesfiles right) {
    msparserPINVOKE.ms_taxnodesfiles_copyFrom(swigCPtr, ms_taxnodesfiles.getCPtr(right));
  }

  public TAX_NODE_FORMAT getFormat() {
    TAX_NODE_FORMAT ret = (TAX_NODE_FORMAT)msparserPINVOKE.ms_taxnodesfiles_getFormat(swigCPtr);
    return ret;
  }

  public void setFormat(TAX_NODE_FORMAT value) {
    // The format is sent as the enum's int value, so TAX_NODE_FORMAT must keep the native
    // numbering.
    msparserPINVOKE.ms_taxnodesfiles_setFormat(swigCPtr, (int)value);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_taxnodesfiles_getFileName(swigCPtr);
    return ret;
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_taxnodesfiles_setFileName(swigCPtr, name);
  }

}

}

/*
 * Holds one native species-file entry, a format plus a file name, the type stored in
 * ms_taxonomyrules' species and str file lists. Unlike the derived wrappers, it declares the
 * ownership flag itself and supplies the whole dispose pattern. Both the finalizer and the public
 * Dispose route to Dispose(bool), which deletes the native object only when owned.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxspeciesfiles : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True only when this wrapper must delete the native object; wrappers handed out by
  /// ms_taxonomyrules' file getters start with false.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_taxspeciesfiles(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_taxspeciesfiles obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_taxspeciesfiles obj) {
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

  ~ms_taxspeciesfiles() {
    // Dispose(bool) ignores disposing, so the finalizer path releases the native object the same
    // way as an explicit Dispose.
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // Once disposed explicitly the handle is zero, so finalizing would have nothing left to do.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_taxspeciesfiles(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_taxspeciesfiles() : this(msparserPINVOKE.new_ms_taxspeciesfiles__SWIG_0(), true) {
  }

  public ms_taxspeciesfiles(ms_taxspeciesfiles src) : this(msparserPINVOKE.new_ms_taxspeciesfiles__SWIG_1(ms_taxspeciesfiles.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_taxspeciesfiles_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_taxspeciesfiles right) {
    msparserPINVOKE.ms_taxspeciesfiles_copyFrom(swigCPtr, ms_taxspeciesfiles.getCPtr(right));
  }

  public TAX_SPECIES_FORMAT getFormat() {
    // The native int is cast to the enum without a check, so a value matching no
    // TAX_SPECIES_FORMAT member still comes back typed as that enum.
    TAX_SPECIES_FORMAT ret = (TAX_SPECIES_FORMAT)msparserPINVOKE.ms_taxspeciesfiles_getFormat(swigCPtr);
    return ret;
  }

  public void setFormat(TAX_SPECIES_FORMAT value) {
    msparserPINVOKE.ms_taxspeciesfiles_setFormat(swigCPtr, (int)value);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_taxspeciesfiles_getFileName(swigCPtr);
    return ret;
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_taxspeciesfiles_setFileName(swigCPtr, name);
  }

}

}

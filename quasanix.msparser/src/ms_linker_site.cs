/*
 * Wraps a native record of one linker attachment: the two PSM components it joins, a site and a
 * variable-modification index on each side, and the linker mass. Instances are built empty, from
 * those seven values, or as a copy, and every getter forwards the stored pointer to a native call.
 * This class has no base wrapper and holds ownership itself, so Dispose or the finalizer passes
 * the pointer to delete_ms_linker_site when it owns it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_linker_site : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must pass the native object to delete_ms_linker_site on disposal; false
  /// for pointers wrapped without ownership.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_linker_site(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_linker_site obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_linker_site obj) {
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
  /// The finalizer passes false, yet an owned native object is still deleted, because Dispose(bool)
  /// never branches on disposing.
  /// </summary>
  ~ms_linker_site() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // After explicit disposal the handle is zero and there is nothing left for the finalizer, so
    // it is suppressed.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serializes a Dispose call against a second Dispose; zeroing the handle afterwards
    // makes any later call skip the delete.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_linker_site(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_linker_site() : this(msparserPINVOKE.new_ms_linker_site__SWIG_0(), true) {
  }

  /// <summary>
  /// The PSM enum values cross the boundary as plain ints; the new native object is owned by this
  /// wrapper.
  /// </summary>
  public ms_linker_site(ms_peptide.PSM linkFrom, ms_peptide.PSM linkTo, int siteFrom, int siteTo, int varModIdxFrom, int varModIdxTo, double linkerMass) : this(msparserPINVOKE.new_ms_linker_site__SWIG_1((int)linkFrom, (int)linkTo, siteFrom, siteTo, varModIdxFrom, varModIdxTo, linkerMass), true) {
  }

  public ms_linker_site(ms_linker_site src) : this(msparserPINVOKE.new_ms_linker_site__SWIG_2(ms_linker_site.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_linker_site right) {
    msparserPINVOKE.ms_linker_site_copyFrom(swigCPtr, ms_linker_site.getCPtr(right));
  }

  public int getSiteFrom() {
    int ret = msparserPINVOKE.ms_linker_site_getSiteFrom(swigCPtr);
    return ret;
  }

  public int getSiteTo() {
    int ret = msparserPINVOKE.ms_linker_site_getSiteTo(swigCPtr);
    return ret;
  }

  public int getVarModIdxFrom() {
    int ret = msparserPINVOKE.ms_linker_site_getVarModIdxFrom(swigCPtr);
    return ret;
  }

  public int getVarModIdxTo() {
    int ret = msparserPINVOKE.ms_linker_site_getVarModIdxTo(swigCPtr);
    return ret;
  }

  public ms_peptide.PSM getLinkFrom() {
    // The native int is cast back to the enum; C# allows this even for values with no named
    // member.
    ms_peptide.PSM ret = (ms_peptide.PSM)msparserPINVOKE.ms_linker_site_getLinkFrom(swigCPtr);
    return ret;
  }

  public ms_peptide.PSM getLinkTo() {
    ms_peptide.PSM ret = (ms_peptide.PSM)msparserPINVOKE.ms_linker_site_getLinkTo(swigCPtr);
    return ret;
  }

  public double getLinkerMass() {
    double ret = msparserPINVOKE.ms_linker_site_getLinkerMass(swigCPtr);
    return ret;
  }

  public string stringify() {
    string ret = msparserPINVOKE.ms_linker_site_stringify(swigCPtr);
    return ret;
  }
}

}

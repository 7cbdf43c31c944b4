/*
 * Wraps a native license object so .NET code can create one empty, as a copy of another, or from a
 * file name, and then query its fields through P/Invoke calls on the stored pointer. The
 * constructor keeps the raw pointer here and hands an upcast form of it to the ms_errors base, so
 * both layers address the same native object. The ownership flag decides whether Dispose passes
 * the pointer on for deletion. Each getter forwards the stored pointer and returns whatever the
 * native call gives back.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_license : ms_errors {
    /// <summary>
    /// Pointer used for this class's own native calls; HandleRef keeps this wrapper reachable for
    /// the length of each call, so it cannot be finalized mid-call.
    /// </summary>
    private HandleRef swigCPtr;

    /// <summary>
    /// The base receives the pointer converted by ms_license_SWIGUpcast, while this class keeps the
    /// unconverted one; cMemoryOwn is stored by the base as swigCMemOwn.
    /// </summary>
    internal ms_license(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_license_SWIGUpcast(cPtr), cMemoryOwn) {
      swigCPtr = new HandleRef(this, cPtr);
    }

    internal static HandleRef getCPtr(ms_license obj) {
      // A null wrapper maps to a zero handle, so native calls receive a null pointer rather than
      // the caller hitting a NullReferenceException.
      return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
    }

    internal static HandleRef swigRelease(ms_license obj) {
      if (obj != null) {
        if (!obj.swigCMemOwn)
          throw new ApplicationException("Cannot release ownership as memory is not owned");
        HandleRef ptr = obj.swigCPtr;
        // Ownership is dropped before Dispose, so Dispose only zeroes the handle without deleting;
        // the ptr captured above then belongs to the caller.
        obj.swigCMemOwn = false;
        obj.Dispose();
        return ptr;
      } else {
        return new HandleRef(null, IntPtr.Zero);
      }
    }

    /// <summary>
    /// Clears swigCMemOwn before calling base.Dispose, so the base sees no ownership and only
    /// zeroes its own handle, giving a single delete of the shared native object; a second call
    /// skips the body because the handle is already zero.
    /// </summary>
    protected override void Dispose(bool disposing) {
      lock(this) {
        if(swigCPtr.Handle != IntPtr.Zero) {
          if (swigCMemOwn) {
            swigCMemOwn = false;
            msparserPINVOKE.delete_ms_license(swigCPtr);
          }
          swigCPtr = new HandleRef(null, IntPtr.Zero);
        }
        base.Dispose(disposing);
      }
    }

    public ms_license() : this(msparserPINVOKE.new_ms_license__SWIG_0(), true) {
    }

    public ms_license(ms_license src) : this(msparserPINVOKE.new_ms_license__SWIG_1(ms_license.getCPtr(src)), true) {
      // By this point the native copy is already wrapped and owned, so a pending native exception
      // is rethrown after the wrapper exists.
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public ms_license(string filename) : this(msparserPINVOKE.new_ms_license__SWIG_2(filename), true) {
    }

    public void defaultValues() {
      msparserPINVOKE.ms_license_defaultValues(swigCPtr);
    }

    public void copyFrom(ms_license right) {
      msparserPINVOKE.ms_license_copyFrom(swigCPtr, ms_license.getCPtr(right));
    }

    public string getFileName() {
      string ret = msparserPINVOKE.ms_license_getFileName(swigCPtr);
      return ret;
    }

    public void setFileName(string filename) {
      msparserPINVOKE.ms_license_setFileName(swigCPtr, filename);
    }

    public void read_file() {
      msparserPINVOKE.ms_license_read_file(swigCPtr);
    }

    public bool isLicenseValid() {
      bool ret = msparserPINVOKE.ms_license_isLicenseValid(swigCPtr);
      return ret;
    }

    public string getLicenseString() {
      string ret = msparserPINVOKE.ms_license_getLicenseString(swigCPtr);
      return ret;
    }

    public string getLicenseVersion() {
      string ret = msparserPINVOKE.ms_license_getLicenseVersion(swigCPtr);
      return ret;
    }

    public string getStartDate() {
      string ret = msparserPINVOKE.ms_license_getStartDate(swigCPtr);
      return ret;
    }

    public string getEndDate() {
      string ret = msparserPINVOKE.ms_license_getEndDate(swigCPtr);
      return ret;
    }

    public int getNumProcessorsLicensed() {
      int ret = msparserPINVOKE.ms_license_getNumProcessorsLicensed(swigCPtr);
      return ret;
    }

    public string getLicensee() {
      string ret = msparserPINVOKE.ms_license_getLicensee(swigCPtr);
      return ret;
    }

    public string getDistributor() {
      string ret = msparserPINVOKE.ms_license_getDistributor(swigCPtr);
      return ret;
    }

    public string getFeatures() {
      string ret = msparserPINVOKE.ms_license_getFeatures(swigCPtr);
      return ret;
    }

    public int getInternalConfigurationCode() {
      int ret = msparserPINVOKE.ms_license_getInternalConfigurationCode(swigCPtr);
      return ret;
    }
}

}

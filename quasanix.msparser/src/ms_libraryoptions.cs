/*
 * Wraps native spectral library options that extend ms_customproperty, keeping a handle for this
 * type in addition to the upcast one held by the base. Per-library settings are read and written
 * by library name through msparserPINVOKE, and libraries can be counted and listed by index.
 * Disposal deletes the native object through this type, then lets the base finish with ownership
 * already cleared.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;




public class ms_libraryoptions : ms_customproperty {
  /// <summary>
  /// Holds the pointer as this type, while the base class receives the upcast pointer from the
  /// constructor.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer converted to ms_customproperty, so both wrappers refer to the
  /// same native object with one ownership flag.
  /// </summary>
  internal ms_libraryoptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_libraryoptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_libraryoptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns this type's handle, not the upcast one. Clearing the flag before Dispose stops both
  /// this class and the base from deleting the native object.
  /// </summary>
  internal static HandleRef swigRelease(ms_libraryoptions obj) {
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
  /// Deletes through this type's entry point and clears the inherited flag first. The base Dispose
  /// therefore sees unowned memory and only resets its own handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_libraryoptions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_libraryoptions() : this(msparserPINVOKE.new_ms_libraryoptions__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src gives a zero handle, and any resulting native error is rethrown here after
  /// construction.
  /// </summary>
  public ms_libraryoptions(ms_libraryoptions src) : this(msparserPINVOKE.new_ms_libraryoptions__SWIG_1(ms_libraryoptions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_libraryoptions_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_libraryoptions right) {
    msparserPINVOKE.ms_libraryoptions_copyFrom(swigCPtr, ms_libraryoptions.getCPtr(right));
  }

  /// <summary>
  /// Marked new, so this version runs only when the call is made through an ms_libraryoptions
  /// reference, not through a base-typed one.
  /// </summary>
  public new bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_libraryoptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public new void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_libraryoptions_setSectionAvailable(swigCPtr, value);
  }

  public double getToleranceInPPM(string spectralLibraryName) {
    double ret = msparserPINVOKE.ms_libraryoptions_getToleranceInPPM(swigCPtr, spectralLibraryName);
    return ret;
  }

  public void setToleranceInPPM(string spectralLibraryName, double tolerance) {
    msparserPINVOKE.ms_libraryoptions_setToleranceInPPM(swigCPtr, spectralLibraryName, tolerance);
  }

  public double getToleranceInDa(string spectralLibraryName) {
    double ret = msparserPINVOKE.ms_libraryoptions_getToleranceInDa(swigCPtr, spectralLibraryName);
    return ret;
  }

  public void setToleranceInDa(string spectralLibraryName, double tolerance) {
    msparserPINVOKE.ms_libraryoptions_setToleranceInDa(swigCPtr, spectralLibraryName, tolerance);
  }

  public string getReferenceFasta(string spectralLibraryName) {
    string ret = msparserPINVOKE.ms_libraryoptions_getReferenceFasta(swigCPtr, spectralLibraryName);
    return ret;
  }

  public string getReferenceFastaTaxonomyTitle(string spectralLibraryName) {
    string ret = msparserPINVOKE.ms_libraryoptions_getReferenceFastaTaxonomyTitle(swigCPtr, spectralLibraryName);
    return ret;
  }

  public void setReferenceFasta(string spectralLibraryName, string fastaDatabaseName, string taxonomyTitle) {
    msparserPINVOKE.ms_libraryoptions_setReferenceFasta(swigCPtr, spectralLibraryName, fastaDatabaseName, taxonomyTitle);
  }

  /// <summary>
  /// Takes the library name as its only key, as every per-library getter and setter here does.
  /// </summary>
  public void dropSpectralLibrary(string spectralLibraryName) {
    msparserPINVOKE.ms_libraryoptions_dropSpectralLibrary(swigCPtr, spectralLibraryName);
  }

  public int getNumberOfLibraries() {
    int ret = msparserPINVOKE.ms_libraryoptions_getNumberOfLibraries(swigCPtr);
    return ret;
  }

  public string getLibraryName(int num) {
    string ret = msparserPINVOKE.ms_libraryoptions_getLibraryName(swigCPtr, num);
    return ret;
  }

}

}

/*
 * Wraps a native spectral-library peak list so managed code can build it from text lines or from
 * m/z and intensity vectors, annotate its peaks against fragments, and write it back out as text.
 * Each public call forwards the stored native handle to a matching msparserPINVOKE entry point.
 * Calls that can raise a native error then check SWIGPendingException and rethrow it here. The
 * swigCMemOwn flag, kept in the base class, decides whether Dispose deletes the native object, and
 * swigRelease hands that duty over to whoever takes the returned handle.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_spectral_lib_peak_list : ms_errors {
  /// <summary>
  /// Pointer to the native object as this derived type, while the base class receives the upcast
  /// pointer. Wrapping it with this keeps the wrapper reachable for the length of each native call.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_spectral_lib_peak_list(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_spectral_lib_peak_list_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_spectral_lib_peak_list obj) {
    // A null wrapper becomes a zero handle, so native code receives a null pointer rather than the
    // call failing in managed code.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_spectral_lib_peak_list obj) {
    if (obj != null) {
      // Ownership can be given away only by an owning wrapper; releasing a borrowed wrapper, or
      // releasing twice, throws.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // The flag is cleared before Dispose, so Dispose leaves the native object alive and the
      // returned handle stays usable by its new owner.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      // A zero handle marks the wrapper as already disposed, so a repeated Dispose skips the
      // delete and only reaches the base class.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_spectral_lib_peak_list(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Values cross to and from native code as their int positions, 0 to 3, so their order must match
  /// the native enum.
  /// </summary>
  public enum PEAK_ANNOTATION_LEVEL {
    ANNOT_LVL_NONE,
    ANNOT_LVL_QUESTION_MARKS,
    ANNOT_LVL_SOME_PEAKS,
    ANNOT_LVL_CANNOT_ANNOTATE
  }

  public ms_spectral_lib_peak_list() : this(msparserPINVOKE.new_ms_spectral_lib_peak_list__SWIG_0(), true) {
  }

  public ms_spectral_lib_peak_list(VectorString input, FILE_FORMAT format) : this(msparserPINVOKE.new_ms_spectral_lib_peak_list__SWIG_1(VectorString.getCPtr(input), (int)format), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_spectral_lib_peak_list(ms_spectral_lib_peak_list src) : this(msparserPINVOKE.new_ms_spectral_lib_peak_list__SWIG_2(ms_spectral_lib_peak_list.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_spectral_lib_peak_list right) {
    msparserPINVOKE.ms_spectral_lib_peak_list_copyFrom(swigCPtr, ms_spectral_lib_peak_list.getCPtr(right));
  }

  public int getNumPeaks() {
    int ret = msparserPINVOKE.ms_spectral_lib_peak_list_getNumPeaks(swigCPtr);
    return ret;
  }

  public ms_spectral_lib_peak getPeak(int pkNum) {
    IntPtr cPtr = msparserPINVOKE.ms_spectral_lib_peak_list_getPeak(swigCPtr, pkNum);
    // The peak wrapper is created with ownership false, so it refers to a peak inside this list
    // rather than owning one. A zero pointer from native code yields null.
    ms_spectral_lib_peak ret = (cPtr == IntPtr.Zero) ? null : new ms_spectral_lib_peak(cPtr, false);
    return ret;
  }

  public void addPeaks(vectord vecMz, vectord vecIntensity) {
    msparserPINVOKE.ms_spectral_lib_peak_list_addPeaks(swigCPtr, vectord.getCPtr(vecMz), vectord.getCPtr(vecIntensity));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void annotatePeaks(ms_fragmentvector fragments, double fragmentToleranceValue, string fragmentToleranceUnit, double precursorMz) {
    msparserPINVOKE.ms_spectral_lib_peak_list_annotatePeaks(swigCPtr, ms_fragmentvector.getCPtr(fragments), fragmentToleranceValue, fragmentToleranceUnit, precursorMz);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearAnnotation() {
    msparserPINVOKE.ms_spectral_lib_peak_list_clearAnnotation(swigCPtr);
  }

  public PEAK_ANNOTATION_LEVEL getPeakAnnotationLevel() {
    PEAK_ANNOTATION_LEVEL ret = (PEAK_ANNOTATION_LEVEL)msparserPINVOKE.ms_spectral_lib_peak_list_getPeakAnnotationLevel(swigCPtr);
    return ret;
  }

  public VectorString asText(FILE_FORMAT format) {
    // The returned line vector is created with ownership true, unlike the borrowed peaks from
    // getPeak.
    VectorString ret = new VectorString(msparserPINVOKE.ms_spectral_lib_peak_list_asText(swigCPtr, (int)format), true);
    return ret;
  }

  public string getChecksum() {
    string ret = msparserPINVOKE.ms_spectral_lib_peak_list_getChecksum(swigCPtr);
    return ret;
  }

  public void setAnnotationLevel(PEAK_ANNOTATION_LEVEL level) {
    msparserPINVOKE.ms_spectral_lib_peak_list_setAnnotationLevel(swigCPtr, (int)level);
  }

}

}

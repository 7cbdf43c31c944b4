/*
 * Wraps one native peak, built either from a text line in a given FILE_FORMAT, from m/z, intensity
 * and annotation values, or as a copy of another peak. Getters return values held by the native
 * peak; the annotation can be read, set or cleared, and asText renders the peak back in a chosen
 * format. Disposal follows the same pattern as ms_shapiro_wilk: the native peak is deleted only
 * while this wrapper owns it, and the handle is zeroed after the first Dispose.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;
  
public class ms_spectral_lib_peak : IDisposable {
  /// <summary>
  /// Carries the native pointer together with this wrapper, so a finalizer cannot run in the middle
  /// of a native call.
  /// </summary>
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_spectral_lib_peak(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_spectral_lib_peak obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership to a new holder. It throws when the wrapper does not own the object and
  /// otherwise leaves Dispose nothing to delete.
  /// </summary>
  internal static HandleRef swigRelease(ms_spectral_lib_peak obj) {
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

  ~ms_spectral_lib_peak() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Repeated or concurrent calls are harmless: the lock serializes them, and once the handle is
  /// zero the body is skipped.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_spectral_lib_peak(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// errs is passed as a native pointer, and getCPtr turns a null errs into a zero pointer. Any
  /// queued native error is rethrown after construction.
  /// </summary>
  public ms_spectral_lib_peak(string text, FILE_FORMAT format, ms_errs errs) : this(msparserPINVOKE.new_ms_spectral_lib_peak__SWIG_0(text, (int)format, ms_errs.getCPtr(errs)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_spectral_lib_peak(double mz, double intensity, string annotation, FILE_FORMAT format) : this(msparserPINVOKE.new_ms_spectral_lib_peak__SWIG_1(mz, intensity, annotation, (int)format), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// getCPtr turns a null src into a zero handle before the native copy constructor receives it.
  /// </summary>
  public ms_spectral_lib_peak(ms_spectral_lib_peak src) : this(msparserPINVOKE.new_ms_spectral_lib_peak__SWIG_2(ms_spectral_lib_peak.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_spectral_lib_peak right) {
    msparserPINVOKE.ms_spectral_lib_peak_copyFrom(swigCPtr, ms_spectral_lib_peak.getCPtr(right));
  }

  public double getMz() {
    double ret = msparserPINVOKE.ms_spectral_lib_peak_getMz(swigCPtr);
    return ret;
  }

  public double getIntensity() {
    double ret = msparserPINVOKE.ms_spectral_lib_peak_getIntensity(swigCPtr);
    return ret;
  }

  /// <summary>
  /// format crosses as an int. The parameterless overload calls a separate native function rather
  /// than choosing a format here.
  /// </summary>
  public string getAnnotation(FILE_FORMAT format) {
    string ret = msparserPINVOKE.ms_spectral_lib_peak_getAnnotation__SWIG_0(swigCPtr, (int)format);
    return ret;
  }

  public string getAnnotation() {
    string ret = msparserPINVOKE.ms_spectral_lib_peak_getAnnotation__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Native errors raised while the annotation is parsed or stored are rethrown after the call.
  /// </summary>
  public void setAnnotation(string annotation, FILE_FORMAT format) {
    msparserPINVOKE.ms_spectral_lib_peak_setAnnotation(swigCPtr, annotation, (int)format);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearAnnotation() {
    msparserPINVOKE.ms_spectral_lib_peak_clearAnnotation(swigCPtr);
  }

  public double getDelta() {
    double ret = msparserPINVOKE.ms_spectral_lib_peak_getDelta(swigCPtr);
    return ret;
  }

  public bool isMatchedToCalculatedPeak() {
    bool ret = msparserPINVOKE.ms_spectral_lib_peak_isMatchedToCalculatedPeak(swigCPtr);
    return ret;
  }

  public bool isSuspectAssignment() {
    bool ret = msparserPINVOKE.ms_spectral_lib_peak_isSuspectAssignment(swigCPtr);
    return ret;
  }

  /// <summary>
  /// numerator, denominator and medianDeviation are native pointer wrappers rather than C# out
  /// parameters, so the call works through the memory they point to; the bool comes straight from
  /// native code.
  /// </summary>
  public bool getConsensusData(SWIGTYPE_p_int numerator, SWIGTYPE_p_int denominator, SWIGTYPE_p_double medianDeviation) {
    bool ret = msparserPINVOKE.ms_spectral_lib_peak_getConsensusData(swigCPtr, SWIGTYPE_p_int.getCPtr(numerator), SWIGTYPE_p_int.getCPtr(denominator), SWIGTYPE_p_double.getCPtr(medianDeviation));
    return ret;
  }

  public string asText(FILE_FORMAT format) {
    string ret = msparserPINVOKE.ms_spectral_lib_peak_asText(swigCPtr, (int)format);
    return ret;
  }

  public bool isValid() {
    bool ret = msparserPINVOKE.ms_spectral_lib_peak_isValid(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static and independent of any peak; format is passed as its integer value.
  /// </summary>
  public static string getUnmatchedAnnotationStr(FILE_FORMAT format) {
    string ret = msparserPINVOKE.ms_spectral_lib_peak_getUnmatchedAnnotationStr((int)format);
    return ret;
  }

}

}

/*
 * Wraps a native entry object that also acts as an ms_errors object: the base class receives the
 * upcast pointer, while this class keeps its own pointer for entry-specific calls. An entry is
 * built empty, copied from another entry, or parsed from a text block or a list of lines together
 * with a file name and a FILE_FORMAT. Accessors forward to native code and return strings, numbers
 * or new owning wrappers. annotatePeaks and clearAnnotation change the annotation held by the
 * entry. Calls that check for a pending native exception rethrow it as a managed exception right
 * after the call.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;
  
public class ms_spectral_lib_entry : ms_errors {
  /// <summary>
  /// Pointer to the object as this type; the base keeps the upcast pointer, which can differ in
  /// value from this one.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The native upcast adjusts the pointer for the base type before ms_errors stores it. The
  /// ownership flag given here is the one inherited and later read by swigRelease and Dispose.
  /// </summary>
  internal ms_spectral_lib_entry(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_spectral_lib_entry_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static new HandleRef getCPtr(ms_spectral_lib_entry obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Same release rule as the base: it fails unless the object is owned, clears the inherited flag
  /// so Dispose does not delete, and returns this type's pointer rather than the base one.
  /// </summary>
  internal static new HandleRef swigRelease(ms_spectral_lib_entry obj) {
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
  /// Deletes through this type's native destructor first and clears the inherited ownership flag.
  /// By the time base.Dispose runs, the flag already reads false, and the whole sequence stays
  /// inside one lock.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_spectral_lib_entry(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_spectral_lib_entry() : this(msparserPINVOKE.new_ms_spectral_lib_entry__SWIG_0(), true) {
  }

  /// <summary>
  /// getCPtr turns a null src into a zero handle before the native copy constructor sees it.
  /// </summary>
  public ms_spectral_lib_entry(ms_spectral_lib_entry src) : this(msparserPINVOKE.new_ms_spectral_lib_entry__SWIG_1(ms_spectral_lib_entry.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// format crosses as its integer value, so the managed and native enum orders must match.
  /// </summary>
  public ms_spectral_lib_entry(string entry, string fileName, FILE_FORMAT format) : this(msparserPINVOKE.new_ms_spectral_lib_entry__SWIG_2(entry, fileName, (int)format), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same as the string form, except the entry text arrives as a native string vector.
  /// </summary>
  public ms_spectral_lib_entry(VectorString entry, string fileName, FILE_FORMAT format) : this(msparserPINVOKE.new_ms_spectral_lib_entry__SWIG_3(VectorString.getCPtr(entry), fileName, (int)format), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_spectral_lib_entry right) {
    msparserPINVOKE.ms_spectral_lib_entry_copyFrom(swigCPtr, ms_spectral_lib_entry.getCPtr(right));
  }

  public string get() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_get(swigCPtr);
    return ret;
  }

  public string getLine(string key) {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getLine(swigCPtr, key);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getName(swigCPtr);
    return ret;
  }

  public double getPrecursorMZ() {
    double ret = msparserPINVOKE.ms_spectral_lib_entry_getPrecursorMZ(swigCPtr);
    return ret;
  }

  public int getCharge() {
    int ret = msparserPINVOKE.ms_spectral_lib_entry_getCharge(swigCPtr);
    return ret;
  }

  public string getSequence() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getSequence(swigCPtr);
    return ret;
  }

  public string getComment() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getComment(swigCPtr);
    return ret;
  }

  public string getCommentField(string fieldName) {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getCommentField(swigCPtr, fieldName);
    return ret;
  }

  /// <summary>
  /// names and positions go to native code by pointer; any queued native error is rethrown before
  /// the count is returned.
  /// </summary>
  public int getMods(VectorString names, vectori positions) {
    int ret = msparserPINVOKE.ms_spectral_lib_entry_getMods__SWIG_0(swigCPtr, VectorString.getCPtr(names), vectori.getCPtr(positions));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// This overload also passes anyModfileStyleName as a native bool pointer and receives
  /// modsWithoutSpecificities as a C# out string. Each overload calls its own native entry point.
  /// </summary>
  public int getMods(VectorString names, vectori positions, SWIGTYPE_p_bool anyModfileStyleName, out string modsWithoutSpecificities) {
    int ret = msparserPINVOKE.ms_spectral_lib_entry_getMods__SWIG_1(swigCPtr, VectorString.getCPtr(names), vectori.getCPtr(positions), SWIGTYPE_p_bool.getCPtr(anyModfileStyleName), out modsWithoutSpecificities);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getNumPeaks() {
    int ret = msparserPINVOKE.ms_spectral_lib_entry_getNumPeaks(swigCPtr);
    return ret;
  }

  public double getMW() {
    double ret = msparserPINVOKE.ms_spectral_lib_entry_getMW(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both overloads return a new VectorString that owns the returned native vector, so the caller
  /// should dispose it. The parameterless form calls a separate native function rather than
  /// choosing a value for convertToNISTformat here.
  /// </summary>
  public VectorString getPeakList(bool convertToNISTformat) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_spectral_lib_entry_getPeakList__SWIG_0(swigCPtr, convertToNISTformat), true);
    return ret;
  }

  public VectorString getPeakList() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_spectral_lib_entry_getPeakList__SWIG_1(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Follows the same ownership rule: the returned peak list wrapper owns its native object.
  /// </summary>
  public ms_spectral_lib_peak_list getPeakListObject() {
    ms_spectral_lib_peak_list ret = new ms_spectral_lib_peak_list(msparserPINVOKE.ms_spectral_lib_entry_getPeakListObject(swigCPtr), true);
    return ret;
  }

  public string getPeakListChecksum() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getPeakListChecksum(swigCPtr);
    return ret;
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_spectral_lib_entry_getFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// whatToAnnotate crosses as its ordinal, so ANNOTATE_REPLACE_QUESTION_MARKS is sent as 2. The
  /// tolerance value and unit string pass unchanged, and getCPtr sends a zero pointer for a null
  /// unimod.
  /// </summary>
  public bool annotatePeaks(WHAT_TO_ANNOTATE whatToAnnotate, double fragmentToleranceValue, string fragmentToleranceUnit, ms_umod_configfile unimod) {
    bool ret = msparserPINVOKE.ms_spectral_lib_entry_annotatePeaks__SWIG_0(swigCPtr, (int)whatToAnnotate, fragmentToleranceValue, fragmentToleranceUnit, ms_umod_configfile.getCPtr(unimod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Omits unimod by calling a separate native entry point, not by passing null.
  /// </summary>
  public bool annotatePeaks(WHAT_TO_ANNOTATE whatToAnnotate, double fragmentToleranceValue, string fragmentToleranceUnit) {
    bool ret = msparserPINVOKE.ms_spectral_lib_entry_annotatePeaks__SWIG_1(swigCPtr, (int)whatToAnnotate, fragmentToleranceValue, fragmentToleranceUnit);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void clearAnnotation() {
    msparserPINVOKE.ms_spectral_lib_entry_clearAnnotation(swigCPtr);
  }

  /// <summary>
  /// Members take the implicit values 0 to 3 and are cast to int at each call, so adding or
  /// reordering members changes what native code receives.
  /// </summary>
  public enum WHAT_TO_ANNOTATE {
    ANNOTATE_NONE,
    ANNOTATE_REPLACE_ALL,
    ANNOTATE_REPLACE_QUESTION_MARKS,
    ANNOTATE_REPLACE_IF_ALL_EMPTY
  };

}

}

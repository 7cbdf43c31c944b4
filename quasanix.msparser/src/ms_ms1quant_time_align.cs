/*
 * Wraps a native MS1 time-alignment object so managed code can build it, load or save it as XML,
 * query retention-time offsets, feature widths, limits and per-fraction results, and read or set
 * its status. Every method forwards the stored native pointer through msparserPINVOKE. Calls that
 * can raise a native error then check SWIGPendingException and rethrow the error as a managed
 * exception. Results come back either as owned copies, which the caller's Dispose frees, or as
 * non-owning views, whose Dispose frees nothing. The inherited swigCMemOwn flag records whether
 * this wrapper owns the native object, and both Dispose and swigRelease clear it.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_time_align : ms_handle {
  /// <summary>
  /// Pointer used for this class's own native calls. Because the HandleRef references this wrapper,
  /// the wrapper cannot be collected while a P/Invoke call is using the pointer.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer returned by the native upcast function, while this class
  /// keeps the unconverted one. cMemoryOwn decides whether Dispose deletes the native object.
  /// </summary>
  internal ms_ms1quant_time_align(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_time_align_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_time_align obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose, so
  /// Dispose only zeroes the handle and deletes nothing, and the saved pointer is returned. A
  /// wrapper that does not own its object throws, and a null wrapper yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quant_time_align obj) {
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
  /// The lock stops two concurrent calls from both deleting the object. Clearing swigCMemOwn before
  /// the delete and zeroing the handle afterwards make any repeat call skip the delete, and
  /// base.Dispose then sees the flag already cleared.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_time_align(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_ms1quant_time_align(int binSize) : this(msparserPINVOKE.new_ms_ms1quant_time_align__SWIG_0(binSize), true) {
  }

  public ms_ms1quant_time_align() : this(msparserPINVOKE.new_ms_ms1quant_time_align__SWIG_1(), true) {
  }

  /// <summary>
  /// Only this constructor checks for a pending native exception. A failure while building from
  /// body is thrown after the wrapper has been set up, so the caller never receives the object.
  /// </summary>
  public ms_ms1quant_time_align(SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body body) : this(msparserPINVOKE.new_ms_ms1quant_time_align__SWIG_2(SWIGTYPE_p_quasanix__ms_ms1quant_time_align_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool loadXmlFile(string xmlFilename, string schemaDirectory) {
    bool ret = msparserPINVOKE.ms_ms1quant_time_align_loadXmlFile(swigCPtr, xmlFilename, schemaDirectory);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveXmlFile(string xmlFilename, string schemaDirectory) {
    bool ret = msparserPINVOKE.ms_ms1quant_time_align_saveXmlFile(swigCPtr, xmlFilename, schemaDirectory);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getRToffset(int myProjectId, int otherProjectId, double rtInOtherProject, double mOverZ) {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_getRToffset(swigCPtr, myProjectId, otherProjectId, rtInOtherProject, mOverZ);
    return ret;
  }

  public double getEstimatedFeatureWidth(int subProjectId, double mOverZ, double rt) {
    double ret = msparserPINVOKE.ms_ms1quant_time_align_getEstimatedFeatureWidth(swigCPtr, subProjectId, mOverZ, rt);
    return ret;
  }

  public ms_ms1quant_time_align_limits getCombinedLimits(int fractionNum) {
    ms_ms1quant_time_align_limits ret = new ms_ms1quant_time_align_limits(msparserPINVOKE.ms_ms1quant_time_align_getCombinedLimits(swigCPtr, fractionNum), true);
    return ret;
  }

  public int getBinSize() {
    int ret = msparserPINVOKE.ms_ms1quant_time_align_getBinSize(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The wrapper is created without ownership, so disposing it frees none of the nested vectors.
  /// The two shift getters and getFeatureWidths follow the same rule.
  /// </summary>
  public VecVecVecdouble getFinalResults() {
    VecVecVecdouble ret = new VecVecVecdouble(msparserPINVOKE.ms_ms1quant_time_align_getFinalResults(swigCPtr), false);
    return ret;
  }

  public VecVecVecdouble getShiftsToConsensus() {
    VecVecVecdouble ret = new VecVecVecdouble(msparserPINVOKE.ms_ms1quant_time_align_getShiftsToConsensus(swigCPtr), false);
    return ret;
  }

  public VecVecVecdouble getShiftsFromConsensus() {
    VecVecVecdouble ret = new VecVecVecdouble(msparserPINVOKE.ms_ms1quant_time_align_getShiftsFromConsensus(swigCPtr), false);
    return ret;
  }

  public void setAverageFeatureWidths(vectord featureWidths) {
    msparserPINVOKE.ms_ms1quant_time_align_setAverageFeatureWidths(swigCPtr, vectord.getCPtr(featureWidths));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public VecVecMapDoubleDouble getFeatureWidths() {
    VecVecMapDoubleDouble ret = new VecVecMapDoubleDouble(msparserPINVOKE.ms_ms1quant_time_align_getFeatureWidths(swigCPtr), false);
    return ret;
  }

  public bool getEvaluation(int subProject, out double OUTPUT, out double arg2, out double arg3, out double arg4, out double arg5, out double arg6) {
    bool ret = msparserPINVOKE.ms_ms1quant_time_align_getEvaluation(swigCPtr, subProject, out OUTPUT, out arg2, out arg3, out arg4, out arg5, out arg6);
    return ret;
  }

  /// <summary>
  /// Only ST_TA_NO_DATA has an explicit value, so the others are 1, 2 and 3. These integers cross
  /// the native boundary, and an integer outside 0 to 3 from getStatus becomes an unnamed enum
  /// value without any exception.
  /// </summary>
  public enum status_t {
    ST_TA_NO_DATA = 0,
    ST_TA_LOADED_FROM_XML,
    ST_TA_LOADED_FROM_CDB,
    ST_TA_CALCULATED
  }

  public void setStatus(ms_ms1quant_time_align.status_t status) {
    msparserPINVOKE.ms_ms1quant_time_align_setStatus(swigCPtr, (int)status);
  }

  public ms_ms1quant_time_align.status_t getStatus() {
    ms_ms1quant_time_align.status_t ret = (ms_ms1quant_time_align.status_t)msparserPINVOKE.ms_ms1quant_time_align_getStatus(swigCPtr);
    return ret;
  }

  public string getStatusAsText() {
    string ret = msparserPINVOKE.ms_ms1quant_time_align_getStatusAsText(swigCPtr);
    return ret;
  }

  public void setAlgorithmName(string algorithmName) {
    msparserPINVOKE.ms_ms1quant_time_align_setAlgorithmName(swigCPtr, algorithmName);
  }

  public string getAlgorithmName() {
    string ret = msparserPINVOKE.ms_ms1quant_time_align_getAlgorithmName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike the result getters above, this returns an owned copy whose Dispose frees the native
  /// vector. getFractionToSubProjectMap works the same way.
  /// </summary>
  public vectori getSubProjectToFractionMap() {
    vectori ret = new vectori(msparserPINVOKE.ms_ms1quant_time_align_getSubProjectToFractionMap(swigCPtr), true);
    return ret;
  }

  public MapIntVectorInt getFractionToSubProjectMap() {
    MapIntVectorInt ret = new MapIntVectorInt(msparserPINVOKE.ms_ms1quant_time_align_getFractionToSubProjectMap(swigCPtr), true);
    return ret;
  }

  public bool calculateFromConsensuValues(bool replaceExisting) {
    bool ret = msparserPINVOKE.ms_ms1quant_time_align_calculateFromConsensuValues__SWIG_0(swigCPtr, replaceExisting);
    return ret;
  }

  /// <summary>
  /// Calls a separate native entry point with no replaceExisting argument, so the behaviour for
  /// that argument is decided on the native side.
  /// </summary>
  public bool calculateFromConsensuValues() {
    bool ret = msparserPINVOKE.ms_ms1quant_time_align_calculateFromConsensuValues__SWIG_1(swigCPtr);
    return ret;
  }

}

}

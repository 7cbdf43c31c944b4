/*
 * Wraps a native collection of fragments that can be filled, indexed and matched against
 * experimental peaks. Fragments are added through appendFragment by handle. Fragments read back
 * through getFragmentByNumber come out as non-owning wrappers, so disposing those wrappers never
 * deletes anything. The addExperimentalData overloads take peaks from one of three sources, each
 * with a tolerance where given: a string with a count, a result-file query, or a double-to-double
 * map. Ownership and disposal follow the same owned-flag and zeroed-handle rules as the fragment
 * wrapper.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_fragmentvector : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_fragmentvector(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_fragmentvector obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_fragmentvector obj) {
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

  ~ms_fragmentvector() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fragmentvector(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Members are numbered 0 and 1 by position.
  /// </summary>
  public enum MATCH_PEAKS {
    MATCH_MOST_INTENSE_PEAK,
    MATCH_CLOSEST_PEAK
  }

  /// <summary>
  /// Members are numbered 0 to 3 by position and sent as ints by getMassesWithinTolerance, so their
  /// order must not change.
  /// </summary>
  public enum TOLERANCE_UNIT {
    TOLERANCE_DALTON,
    TOLERANCE_MMU,
    TOLERANCE_PERCENT,
    TOLERANCE_PPM
  }

  public ms_fragmentvector() : this(msparserPINVOKE.new_ms_fragmentvector__SWIG_0(), true) {
  }

  /// <summary>
  /// The native copy of src is owned here. Any native exception from the copy is rethrown.
  /// </summary>
  public ms_fragmentvector(ms_fragmentvector src) : this(msparserPINVOKE.new_ms_fragmentvector__SWIG_1(ms_fragmentvector.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_fragmentvector right) {
    msparserPINVOKE.ms_fragmentvector_copyFrom(swigCPtr, ms_fragmentvector.getCPtr(right));
  }

  public int getNumberOfFragments() {
    int ret = msparserPINVOKE.ms_fragmentvector_getNumberOfFragments(swigCPtr);
    return ret;
  }

  public void clearFragments() {
    msparserPINVOKE.ms_fragmentvector_clearFragments(swigCPtr);
  }

  /// <summary>
  /// Passes only item's handle. item's wrapper keeps its own ownership flag and its responsibility
  /// for the native object, and a null item is passed as a null pointer.
  /// </summary>
  public void appendFragment(ms_fragment item) {
    msparserPINVOKE.ms_fragmentvector_appendFragment(swigCPtr, ms_fragment.getCPtr(item));
  }

  /// <summary>
  /// A zero pointer from native code yields null. Otherwise the result is created with ownership
  /// false, so disposing it leaves the native fragment in place.
  /// </summary>
  public ms_fragment getFragmentByNumber(uint numFrag) {
    IntPtr cPtr = msparserPINVOKE.ms_fragmentvector_getFragmentByNumber(swigCPtr, numFrag);
    ms_fragment ret = (cPtr == IntPtr.Zero) ? null : new ms_fragment(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Same handling as getFragmentByNumber: null for a zero pointer, otherwise a non-owning wrapper.
  /// </summary>
  public SWIGTYPE_p_std__vectorT_quasanix__ms_fragment_t getVector() {
    IntPtr cPtr = msparserPINVOKE.ms_fragmentvector_getVector(swigCPtr);
    SWIGTYPE_p_std__vectorT_quasanix__ms_fragment_t ret = (cPtr == IntPtr.Zero) ? null : new SWIGTYPE_p_std__vectorT_quasanix__ms_fragment_t(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The peak list is a string with an explicit numPeaks, and toleranceUnits is a string here
  /// rather than the TOLERANCE_UNIT enum. A native exception pending after the call is rethrown.
  /// </summary>
  public bool addExperimentalData(string peakList, int numPeaks, double tolerance, string toleranceUnits, bool updateMatchList) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_0(swigCPtr, peakList, numPeaks, tolerance, toleranceUnits, updateMatchList);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool addExperimentalData(string peakList, int numPeaks, double tolerance, string toleranceUnits) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_1(swigCPtr, peakList, numPeaks, tolerance, toleranceUnits);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The result-file overloads take a query number, followed by optional flags and per-series peak
  /// counts. Each shorter form calls its own native entry point.
  /// </summary>
  public bool addExperimentalData(ms_mascotresfilebase resfile, int query, int flags, int peaksUsedFromIons1, int peaksUsedFromIons2, int peaksUsedFromIons3) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_2(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), query, flags, peaksUsedFromIons1, peaksUsedFromIons2, peaksUsedFromIons3);
    return ret;
  }

  public bool addExperimentalData(ms_mascotresfilebase resfile, int query, int flags, int peaksUsedFromIons1, int peaksUsedFromIons2) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_3(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), query, flags, peaksUsedFromIons1, peaksUsedFromIons2);
    return ret;
  }

  public bool addExperimentalData(ms_mascotresfilebase resfile, int query, int flags, int peaksUsedFromIons1) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_4(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), query, flags, peaksUsedFromIons1);
    return ret;
  }

  public bool addExperimentalData(ms_mascotresfilebase resfile, int query, int flags) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_5(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), query, flags);
    return ret;
  }

  public bool addExperimentalData(ms_mascotresfilebase resfile, int query) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_6(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), query);
    return ret;
  }

  /// <summary>
  /// Peaks come from a native double-to-double map passed by handle; a null map becomes a null
  /// pointer. Any pending native exception is rethrown.
  /// </summary>
  public bool addExperimentalData(MapDoubleDouble peakList, double tolerance, string toleranceUnits, bool updateMatchList) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_7(swigCPtr, MapDoubleDouble.getCPtr(peakList), tolerance, toleranceUnits, updateMatchList);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool addExperimentalData(MapDoubleDouble peakList, double tolerance, string toleranceUnits) {
    bool ret = msparserPINVOKE.ms_fragmentvector_addExperimentalData__SWIG_8(swigCPtr, MapDoubleDouble.getCPtr(peakList), tolerance, toleranceUnits);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The unit is sent as its int value, and both results come back through out parameters set by
  /// the native call.
  /// </summary>
  public static void getMassesWithinTolerance(double mass, double toleranceValue, ms_fragmentvector.TOLERANCE_UNIT toleranceUnit, out double OUTPUT, out double arg4) {
    msparserPINVOKE.ms_fragmentvector_getMassesWithinTolerance(mass, toleranceValue, (int)toleranceUnit, out OUTPUT, out arg4);
  }

}

}

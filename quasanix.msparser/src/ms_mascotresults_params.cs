/*
 * Wraps a native results-parameter object behind a managed handle so callers can build and change
 * it from C#. Each public constructor gets a native pointer from a msparserPINVOKE factory and
 * passes it, marked as owned, to the internal constructor. Every getter and setter then forwards
 * swigCPtr and its arguments to a matching msparserPINVOKE entry point. No value is cached on the
 * managed side, so each read goes back to the native object. swigCMemOwn decides whether Dispose
 * or the finalizer deletes that object, and swigRelease lets a caller take that duty over.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_mascotresults_params : IDisposable {
  /// <summary>
  /// HandleRef ties the native pointer to this wrapper, so the wrapper stays reachable while a
  /// native call uses the pointer and cannot be finalized partway through that call.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object; false for a borrowed pointer or once
  /// ownership has been released.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Accepts any pointer without checking it, including a zero pointer; every public constructor
  /// goes through here with cMemoryOwn set to true.
  /// </summary>
  internal ms_mascotresults_params(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_mascotresults_params obj) {
    // A null wrapper becomes a zero handle instead of throwing, so a null argument reaches the
    // native call as a null pointer.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller. For an owning wrapper it returns the live pointer and
  /// leaves this wrapper empty. For a non-owning wrapper it throws ApplicationException, and for
  /// null it returns a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_mascotresults_params obj) {
    if (obj == null)
      return new HandleRef(null, IntPtr.Zero);
    
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    
    HandleRef ptr = obj.swigCPtr;
    // The flag must be cleared before Dispose runs; otherwise Dispose would delete the native
    // object and the returned pointer would dangle.
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }
  /// <summary>
  /// Runs for wrappers that were never disposed explicitly and frees the native object if this
  /// wrapper still owns it.
  /// </summary>
  ~ms_mascotresults_params() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // Once disposal has run explicitly the finalizer has nothing left to do, so it is suppressed.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // Serializes concurrent Dispose calls, so two threads cannot both see a live owned handle and
    // delete it twice.
    lock(this) {
      // A zero handle marks an already-disposed or empty wrapper, so a repeated Dispose call does
      // nothing.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Cleared before the delete call, so the wrapper is never left marked as owning memory
          // that has already been freed.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_mascotresults_params(swigCPtr);
        }
        // Reset even when the pointer was not owned, so a disposed wrapper no longer refers to
        // native memory it did not free.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// The constructor overloads drop trailing parameters one at a time, from eight down to none.
  /// Each calls its own numbered factory that receives only the arguments given, and every one of
  /// them takes ownership of the result.
  /// </summary>
  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit, uint flags2) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_0(flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit, flags2), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_1(flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_2(flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_3(flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_4(flags, minProbability, maxHitsToReport, unigeneIndexFile), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability, int maxHitsToReport) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_5(flags, minProbability, maxHitsToReport), true) {
  }

  public ms_mascotresults_params(uint flags, double minProbability) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_6(flags, minProbability), true) {
  }

  public ms_mascotresults_params(uint flags) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_7(flags), true) {
  }

  public ms_mascotresults_params() : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_8(), true) {
  }

  /// <summary>
  /// Copies src on the native side and rethrows any error the native side recorded. By that point
  /// this wrapper already owns the returned pointer, so its finalizer still disposes it.
  /// </summary>
  public ms_mascotresults_params(ms_mascotresults_params src) : this(msparserPINVOKE.new_ms_mascotresults_params__SWIG_9(ms_mascotresults_params.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overwrites this object's native state in place from right; unlike the copy constructor, it
  /// does not check for a pending exception afterwards.
  /// </summary>
  public void copyFrom(ms_mascotresults_params right) {
    msparserPINVOKE.ms_mascotresults_params_copyFrom(swigCPtr, ms_mascotresults_params.getCPtr(right));
  }

  public void setFlags(uint flags) {
    msparserPINVOKE.ms_mascotresults_params_setFlags(swigCPtr, flags);
  }

  /// <summary>
  /// Switches one ms_mascotresults.FLAGS value, cast to int, on or off, whereas setFlags replaces
  /// the whole uint in one call.
  /// </summary>
  public void setFlag(ms_mascotresults.FLAGS flag, bool enabled) {
    msparserPINVOKE.ms_mascotresults_params_setFlag(swigCPtr, (int)flag, enabled);
  }

  public uint getFlags() {
    uint ret = msparserPINVOKE.ms_mascotresults_params_getFlags(swigCPtr);
    return ret;
  }

  public void setFlags2(uint flags2) {
    msparserPINVOKE.ms_mascotresults_params_setFlags2(swigCPtr, flags2);
  }

  /// <summary>
  /// Works on the second flag word and takes ms_peptidesummary.MSPEPSUM values rather than
  /// ms_mascotresults.FLAGS, so the two enums must not be mixed between setFlag and setFlag2.
  /// </summary>
  public void setFlag2(ms_peptidesummary.MSPEPSUM flag, bool enabled) {
    msparserPINVOKE.ms_mascotresults_params_setFlag2(swigCPtr, (int)flag, enabled);
  }

  public uint getFlags2() {
    uint ret = msparserPINVOKE.ms_mascotresults_params_getFlags2(swigCPtr);
    return ret;
  }

  public double getMinProbability() {
    double ret = msparserPINVOKE.ms_mascotresults_params_getMinProbability(swigCPtr);
    return ret;
  }

  public void setMinProbability(double minProbability) {
    msparserPINVOKE.ms_mascotresults_params_setMinProbability(swigCPtr, minProbability);
  }

  public double getTargetFDR() {
    double ret = msparserPINVOKE.ms_mascotresults_params_getTargetFDR(swigCPtr);
    return ret;
  }

  public void setTargetFDR(double fdr) {
    msparserPINVOKE.ms_mascotresults_params_setTargetFDR(swigCPtr, fdr);
  }

  /// <summary>
  /// The int from native code is cast straight to the enum, so a number with no named member still
  /// comes back as an enum value, without error.
  /// </summary>
  public ms_mascotresults.DECOY_STATS_COUNT_TYPE getTargetFDRType() {
    ms_mascotresults.DECOY_STATS_COUNT_TYPE ret = (ms_mascotresults.DECOY_STATS_COUNT_TYPE)msparserPINVOKE.ms_mascotresults_params_getTargetFDRType(swigCPtr);
    return ret;
  }

  public void setTargetFDRType(ms_mascotresults.DECOY_STATS_COUNT_TYPE fdrType) {
    msparserPINVOKE.ms_mascotresults_params_setTargetFDRType(swigCPtr, (int)fdrType);
  }

  public double getIgnoreIonsScoreBelow() {
    double ret = msparserPINVOKE.ms_mascotresults_params_getIgnoreIonsScoreBelow(swigCPtr);
    return ret;
  }

  public void setIgnoreIonsScoreBelow(double ignoreIonsScoreBelow) {
    msparserPINVOKE.ms_mascotresults_params_setIgnoreIonsScoreBelow(swigCPtr, ignoreIonsScoreBelow);
  }

  public int getMinNumSigUniqueSequences() {
    int ret = msparserPINVOKE.ms_mascotresults_params_getMinNumSigUniqueSequences(swigCPtr);
    return ret;
  }

  public void setMinNumSigUniqueSequences(int n) {
    msparserPINVOKE.ms_mascotresults_params_setMinNumSigUniqueSequences(swigCPtr, n);
  }

  public int getMaxHitsToReport() {
    int ret = msparserPINVOKE.ms_mascotresults_params_getMaxHitsToReport(swigCPtr);
    return ret;
  }

  public void setMaxHitsToReport(int maxHitsToReport) {
    msparserPINVOKE.ms_mascotresults_params_setMaxHitsToReport(swigCPtr, maxHitsToReport);
  }

  public int getMinPepLenInPeptideSummary() {
    int ret = msparserPINVOKE.ms_mascotresults_params_getMinPepLenInPeptideSummary(swigCPtr);
    return ret;
  }

  public void setMinPepLenInPeptideSummary(int minPepLenInPeptideSummary) {
    msparserPINVOKE.ms_mascotresults_params_setMinPepLenInPeptideSummary(swigCPtr, minPepLenInPeptideSummary);
  }

  public string getUnigeneIndexFile() {
    string ret = msparserPINVOKE.ms_mascotresults_params_getUnigeneIndexFile(swigCPtr);
    return ret;
  }

  public void setUnigeneIndexFile(string unigeneIndexFile) {
    msparserPINVOKE.ms_mascotresults_params_setUnigeneIndexFile(swigCPtr, unigeneIndexFile);
  }

  public string getSingleHit() {
    string ret = msparserPINVOKE.ms_mascotresults_params_getSingleHit(swigCPtr);
    return ret;
  }

  public void setSingleHit(string singleHit) {
    msparserPINVOKE.ms_mascotresults_params_setSingleHit(swigCPtr, singleHit);
  }

  public bool isUsePeptideSummary() {
    bool ret = msparserPINVOKE.ms_mascotresults_params_isUsePeptideSummary(swigCPtr);
    return ret;
  }

  public void setUsePeptideSummary(bool usePeptideSummary) {
    msparserPINVOKE.ms_mascotresults_params_setUsePeptideSummary(swigCPtr, usePeptideSummary);
  }

}

}

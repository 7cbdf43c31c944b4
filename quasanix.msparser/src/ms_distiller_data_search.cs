/*
 * Wraps a native distiller data-search settings object behind a .NET handle. Constructors create
 * the native object through msparserPINVOKE and take ownership of it. Every getter reads one value
 * back from that object through swigCPtr. Ownership is tracked in swigCMemOwn, and Dispose, the
 * finalizer and swigRelease all end in Dispose(bool), which deletes the native object only while
 * this wrapper owns it and then zeroes the handle. Enum settings cross the boundary as int, cast
 * on the way in and on the way out. Calls that can raise a native error check the
 * pending-exception slot right after the call and rethrow the error in .NET.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// An instance is usable only until it is disposed. After that swigCPtr holds a zero handle, and
/// every getter passes that zero handle to the native side.
/// </summary>
public class ms_distiller_data_search : IDisposable {
  /// <summary>
  /// HandleRef pairs the native pointer with this wrapper, so the wrapper stays reachable for the
  /// whole of each native call that receives it.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper is responsible for deleting the native object. Dispose and swigRelease
  /// clear it, so a given wrapper deletes the object at most once.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Adopts an existing native pointer; cMemoryOwn decides whether Dispose will delete it. Pass
  /// false when the native object belongs to something else.
  /// </summary>
  internal ms_distiller_data_search(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null-tolerant accessor: a null wrapper maps to a zero handle. For example, the copy
  /// constructor given null passes IntPtr.Zero to native code.
  /// </summary>
  internal static HandleRef getCPtr(ms_distiller_data_search obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller. It returns the pointer and disposes the wrapper with ownership
  /// already cleared, so the native object survives and the caller becomes responsible for it.
  /// Throws if this wrapper does not own the object, and returns a zero handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_distiller_data_search obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // Must be cleared before Dispose; otherwise Dispose would delete the very object being
      // returned.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Finalizer path, reached only when Dispose was never called. It still frees an owned native
  /// object.
  /// </summary>
  ~ms_distiller_data_search() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // The native object is already released, so the finalizer has nothing left to do.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serializes concurrent Dispose calls. The zero-handle test then turns every call
    // after the first into a no-op.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_data_search(swigCPtr);
        }
        // The handle is zeroed whether or not it was owned, so the wrapper stops referring to the
        // native object in both cases.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Members have the implicit values 0, 1 and 2 and are passed to native code as int.
  /// </summary>
  public enum eGrouping {
    eGroupAuto,
    eGroupStandard,
    eGroupFamily
  }

  /// <summary>
  /// eAuto is 0 by C# numbering, and eMudpit is explicitly 1. These integers, not the names, are
  /// what the constructors send to native code.
  /// </summary>
  public enum eScoring {
    eAuto,
    eMudpit = 1,
    eStandard = 99999999
  }

  /// <summary>
  /// Starts at -1. getSpectralLibraryDisplayOption casts the native int straight back, so an int
  /// outside these four still yields an eSpectralLibrary value that has no named member.
  /// </summary>
  public enum eSpectralLibrary {
    eUnknown = -1,
    eFASTA = 0,
    eLibrary = 1,
    eIntegrated = 2
  }

  /// <summary>
  /// Constructs with no arguments; this wrapper owns the resulting native object.
  /// </summary>
  public ms_distiller_data_search() : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_0(), true) {
  }

  /// <summary>
  /// Full form of the constructor. The three shorter overloads below drop targetFDRStr, then
  /// targetFDRType, then isTargetFDR. Each overload calls its own native entry point, so the
  /// omitted values are whatever that entry point supplies.
  /// </summary>
  public ms_distiller_data_search(string taskId, bool isLoaded, string cacheFileName, string quantMethodXml, string mascotServerURL, string mascotServerVersion, uint flags, uint flags2, bool requireBoldRed, bool showSameset, double showSubset, bool loadUnassigned, double significanceThreshold, ms_distiller_data_search.eScoring scoring, int reporttop, bool errTolPeptide, ms_distiller_data_search.eGrouping proteinGrouping, bool percolator, double scoreExpectCutOff, bool showSamesetFamily, bool showSubsetFamily, ms_distiller_data_search.eSpectralLibrary libraryDisplayOption, bool percolatorUseProteins, bool percolatorUseRT, int minPepLenInPepSummary, bool isTargetFDR, string targetFDRType, string targetFDRStr) : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_1(taskId, isLoaded, cacheFileName, quantMethodXml, mascotServerURL, mascotServerVersion, flags, flags2, requireBoldRed, showSameset, showSubset, loadUnassigned, significanceThreshold, (int)scoring, reporttop, errTolPeptide, (int)proteinGrouping, percolator, scoreExpectCutOff, showSamesetFamily, showSubsetFamily, (int)libraryDisplayOption, percolatorUseProteins, percolatorUseRT, minPepLenInPepSummary, isTargetFDR, targetFDRType, targetFDRStr), true) {
    // The native object is already adopted when this check runs. A pending native error is
    // rethrown here, after construction.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_distiller_data_search(string taskId, bool isLoaded, string cacheFileName, string quantMethodXml, string mascotServerURL, string mascotServerVersion, uint flags, uint flags2, bool requireBoldRed, bool showSameset, double showSubset, bool loadUnassigned, double significanceThreshold, ms_distiller_data_search.eScoring scoring, int reporttop, bool errTolPeptide, ms_distiller_data_search.eGrouping proteinGrouping, bool percolator, double scoreExpectCutOff, bool showSamesetFamily, bool showSubsetFamily, ms_distiller_data_search.eSpectralLibrary libraryDisplayOption, bool percolatorUseProteins, bool percolatorUseRT, int minPepLenInPepSummary, bool isTargetFDR, string targetFDRType) : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_2(taskId, isLoaded, cacheFileName, quantMethodXml, mascotServerURL, mascotServerVersion, flags, flags2, requireBoldRed, showSameset, showSubset, loadUnassigned, significanceThreshold, (int)scoring, reporttop, errTolPeptide, (int)proteinGrouping, percolator, scoreExpectCutOff, showSamesetFamily, showSubsetFamily, (int)libraryDisplayOption, percolatorUseProteins, percolatorUseRT, minPepLenInPepSummary, isTargetFDR, targetFDRType), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_distiller_data_search(string taskId, bool isLoaded, string cacheFileName, string quantMethodXml, string mascotServerURL, string mascotServerVersion, uint flags, uint flags2, bool requireBoldRed, bool showSameset, double showSubset, bool loadUnassigned, double significanceThreshold, ms_distiller_data_search.eScoring scoring, int reporttop, bool errTolPeptide, ms_distiller_data_search.eGrouping proteinGrouping, bool percolator, double scoreExpectCutOff, bool showSamesetFamily, bool showSubsetFamily, ms_distiller_data_search.eSpectralLibrary libraryDisplayOption, bool percolatorUseProteins, bool percolatorUseRT, int minPepLenInPepSummary, bool isTargetFDR) : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_3(taskId, isLoaded, cacheFileName, quantMethodXml, mascotServerURL, mascotServerVersion, flags, flags2, requireBoldRed, showSameset, showSubset, loadUnassigned, significanceThreshold, (int)scoring, reporttop, errTolPeptide, (int)proteinGrouping, percolator, scoreExpectCutOff, showSamesetFamily, showSubsetFamily, (int)libraryDisplayOption, percolatorUseProteins, percolatorUseRT, minPepLenInPepSummary, isTargetFDR), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_distiller_data_search(string taskId, bool isLoaded, string cacheFileName, string quantMethodXml, string mascotServerURL, string mascotServerVersion, uint flags, uint flags2, bool requireBoldRed, bool showSameset, double showSubset, bool loadUnassigned, double significanceThreshold, ms_distiller_data_search.eScoring scoring, int reporttop, bool errTolPeptide, ms_distiller_data_search.eGrouping proteinGrouping, bool percolator, double scoreExpectCutOff, bool showSamesetFamily, bool showSubsetFamily, ms_distiller_data_search.eSpectralLibrary libraryDisplayOption, bool percolatorUseProteins, bool percolatorUseRT, int minPepLenInPepSummary) : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_4(taskId, isLoaded, cacheFileName, quantMethodXml, mascotServerURL, mascotServerVersion, flags, flags2, requireBoldRed, showSameset, showSubset, loadUnassigned, significanceThreshold, (int)scoring, reporttop, errTolPeptide, (int)proteinGrouping, percolator, scoreExpectCutOff, showSamesetFamily, showSubsetFamily, (int)libraryDisplayOption, percolatorUseProteins, percolatorUseRT, minPepLenInPepSummary), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds a new native object from src, owned by this wrapper; src keeps its own object. A null
  /// src reaches native code as a zero handle.
  /// </summary>
  public ms_distiller_data_search(ms_distiller_data_search src) : this(msparserPINVOKE.new_ms_distiller_data_search__SWIG_5(ms_distiller_data_search.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getTaskId() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getTaskId(swigCPtr);
    return ret;
  }

  public bool getLoaded() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getLoaded(swigCPtr);
    return ret;
  }

  public string getCacheFileName() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getCacheFileName(swigCPtr);
    return ret;
  }

  public string getQuantMethodXml() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getQuantMethodXml(swigCPtr);
    return ret;
  }

  public string getMascotServerURL() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getMascotServerURL(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The comparison itself runs natively; major, minor and patch are passed through unchanged.
  /// </summary>
  public bool serverVersionNewerOrSameAs(int major, int minor, int patch) {
    bool ret = msparserPINVOKE.ms_distiller_data_search_serverVersionNewerOrSameAs(swigCPtr, major, minor, patch);
    return ret;
  }

  /// <summary>
  /// This getter can fail natively, so it checks for a pending exception before returning the
  /// string.
  /// </summary>
  public string getMascotSearchURL(string resultsFilePath) {
    string ret = msparserPINVOKE.ms_distiller_data_search_getMascotSearchURL(swigCPtr, resultsFilePath);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_distiller_data_search.eGrouping getProteinGrouping() {
    // The native int is cast back to eGrouping with no range check.
    ms_distiller_data_search.eGrouping ret = (ms_distiller_data_search.eGrouping)msparserPINVOKE.ms_distiller_data_search_getProteinGrouping(swigCPtr);
    return ret;
  }

  public ms_distiller_data_search.eScoring getScoring() {
    // The int is cast straight back, so eStandard comes back only if native code returns exactly
    // 99999999.
    ms_distiller_data_search.eScoring ret = (ms_distiller_data_search.eScoring)msparserPINVOKE.ms_distiller_data_search_getScoring(swigCPtr);
    return ret;
  }

  public double getScoreExpectCutOff() {
    double ret = msparserPINVOKE.ms_distiller_data_search_getScoreExpectCutOff(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returned as a double, unlike getShowSubsetFamily, which returns a bool.
  /// </summary>
  public double getShowSubset() {
    double ret = msparserPINVOKE.ms_distiller_data_search_getShowSubset(swigCPtr);
    return ret;
  }

  public bool getShowSubsetFamily() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getShowSubsetFamily(swigCPtr);
    return ret;
  }

  public bool getRequireBoldRed() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getRequireBoldRed(swigCPtr);
    return ret;
  }

  public double getSignificanceThreshold() {
    double ret = msparserPINVOKE.ms_distiller_data_search_getSignificanceThreshold(swigCPtr);
    return ret;
  }

  public int getReporttop() {
    int ret = msparserPINVOKE.ms_distiller_data_search_getReporttop(swigCPtr);
    return ret;
  }

  public bool getPercolator() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getPercolator(swigCPtr);
    return ret;
  }

  public bool getPercolatorUseProteins() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getPercolatorUseProteins(swigCPtr);
    return ret;
  }

  public bool getPercolatorUseRT() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getPercolatorUseRT(swigCPtr);
    return ret;
  }

  public bool getErrTolPeptide() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getErrTolPeptide(swigCPtr);
    return ret;
  }

  public uint getPeptideSummaryFlags() {
    uint ret = msparserPINVOKE.ms_distiller_data_search_getPeptideSummaryFlags(swigCPtr);
    return ret;
  }

  public uint getPeptideSummaryFlags2() {
    uint ret = msparserPINVOKE.ms_distiller_data_search_getPeptideSummaryFlags2(swigCPtr);
    return ret;
  }

  public bool getLoadUnassigned() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getLoadUnassigned(swigCPtr);
    return ret;
  }

  public bool getShowSamesets() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getShowSamesets(swigCPtr);
    return ret;
  }

  public bool getShowSamesetsFamily() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_getShowSamesetsFamily(swigCPtr);
    return ret;
  }

  public int getMinPepLenInPepSummary() {
    int ret = msparserPINVOKE.ms_distiller_data_search_getMinPepLenInPepSummary(swigCPtr);
    return ret;
  }

  public ms_distiller_data_search.eSpectralLibrary getSpectralLibraryDisplayOption() {
    // No range check on the way back, as noted for the enum itself.
    ms_distiller_data_search.eSpectralLibrary ret = (ms_distiller_data_search.eSpectralLibrary)msparserPINVOKE.ms_distiller_data_search_getSpectralLibraryDisplayOption(swigCPtr);
    return ret;
  }

  public bool isTargetFDR() {
    bool ret = msparserPINVOKE.ms_distiller_data_search_isTargetFDR(swigCPtr);
    return ret;
  }

  public string getTargetFDRType() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getTargetFDRType(swigCPtr);
    return ret;
  }

  public string getTargetFDRStr() {
    string ret = msparserPINVOKE.ms_distiller_data_search_getTargetFDRStr(swigCPtr);
    return ret;
  }

  public double getTargetFDR() {
    double ret = msparserPINVOKE.ms_distiller_data_search_getTargetFDR(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The value is cast to an enum declared in ms_mascotresults, so its members are defined by that
  /// type, not by this class.
  /// </summary>
  public ms_mascotresults.DECOY_STATS_COUNT_TYPE getFDRCountType() {
    ms_mascotresults.DECOY_STATS_COUNT_TYPE ret = (ms_mascotresults.DECOY_STATS_COUNT_TYPE)msparserPINVOKE.ms_distiller_data_search_getFDRCountType(swigCPtr);
    return ret;
  }

}

}

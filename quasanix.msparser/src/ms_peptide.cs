/*
 * Wraps a native peptide-match object in a managed class. Each public method forwards to a static
 * entry point on msparserPINVOKE and passes the native pointer held in swigCPtr. Enum arguments
 * are cast to int, and wrapper arguments are turned into raw handles by their getCPtr helpers.
 * Native objects made by the public constructors are owned by the wrapper and freed by Dispose or
 * the finalizer, while pointers given to the internal constructor may be borrowed. After native
 * calls that can fail, the wrapper checks SWIGPendingException and rethrows any exception queued
 * there, so callers see an ordinary managed exception.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Callers should dispose instances they own. After Dispose the handle is zero, and any later
/// method call passes that zero handle to the native entry point.
/// </summary>
public class ms_peptide : IDisposable {
  /// <summary>
  /// HandleRef keeps this wrapper reachable for the whole of each platform-invoke call, so the
  /// finalizer cannot free the native object while a call on it is still running.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True only while this wrapper is responsible for deleting the native object. swigRelease and
  /// Dispose clear it, which keeps delete_ms_peptide from running more than once.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Wraps an existing native pointer. Every public constructor passes true for cMemoryOwn. A
  /// caller that wraps a pointer owned elsewhere must pass false, so disposing this wrapper does
  /// not delete it.
  /// </summary>
  internal ms_peptide(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_peptide obj) {
    // Maps a null wrapper to a zero handle, so passing a null ms_peptide argument sends a null
    // pointer to native code instead of throwing NullReferenceException here.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. It returns the pointer and disposes this
  /// wrapper without deleting the object. A null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_peptide obj) {
    if (obj != null) {
      // A borrowed wrapper cannot give away memory it does not own, so this throws rather than
      // returning a pointer the caller might delete twice.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // The flag must be cleared before Dispose runs. Dispose then finds swigCMemOwn false, skips
      // delete_ms_peptide and only zeroes the handle, so the returned pointer stays valid.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Runs only when Dispose was never called, because Dispose suppresses finalization. It passes
  /// false, although this Dispose(bool) does the same work either way.
  /// </summary>
  ~ms_peptide() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // The native object is already released here, so the finalizer would have nothing left to do.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serialises concurrent Dispose calls, so only one of them can see a non-zero handle
    // and delete the native object.
    lock(this) {
      // A zero handle means the object was already disposed or released, which makes repeated
      // Dispose calls do nothing.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          // Only owning wrappers delete. A borrowed wrapper, such as one from getProtein on
          // another class, just drops its reference.
          msparserPINVOKE.delete_ms_peptide(swigCPtr);
        }
        // The handle is zeroed for owned and borrowed wrappers alike, so a second Dispose takes
        // the early path at the zero check.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Chooses the component passed as psmComponent to the overloads that take one. Values go to
  /// native code as ints (0, 1, 2), so renumbering them changes which component the native side is
  /// asked for.
  /// </summary>
  public enum PSM {
    PSM_COMPLETE = 0,
    PSM_CROSSLINK_ALPHA = 1,
    PSM_CROSSLINK_BETA = 2
  }

  /// <summary>
  /// N_PSM_TYPES is 6, the count of the members before it, which lets it serve as a size for arrays
  /// indexed by these values.
  /// </summary>
  public enum PSM_TYPE {
    PSM_STANDARD = 0,
    PSM_DECOY = 1,
    PSM_ERRTOL = 2,
    PSM_ERRTOLDECOY = 3,
    PSM_LIBRARY = 4,
    PSM_CROSSLINK = 5,
    N_PSM_TYPES = 6
  }

  /// <summary>
  /// Passed as an int to the constructors that take a searchPhase, so its numbers must keep
  /// matching the native side.
  /// </summary>
  public enum SEARCH_PHASE {
    SEARCH_PHASE_PRIMARY = 0,
    SEARCH_PHASE_ERRTOL = 1,
    SEARCH_PHASE_LIBRARY = 2
  }

  /// <summary>
  /// Creates an empty native object that this wrapper owns.
  /// </summary>
  public ms_peptide() : this(msparserPINVOKE.new_ms_peptide_0(), true) {
  }

  /// <summary>
  /// The overloads in this group differ only in their trailing parameters. Dropping
  /// storeReloadableInfo, or also pResults, calls a different native constructor instead of passing
  /// a default from here. A null pResults is sent as a zero handle.
  /// </summary>
  public ms_peptide(int query, int rank, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, ms_mascotresults pResults, bool storeReloadableInfo) : this(msparserPINVOKE.new_ms_peptide__SWIG_0(query, rank, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, ms_mascotresults.getCPtr(pResults), storeReloadableInfo), true) {
    // The native constructor may queue an exception instead of returning normally. This check
    // turns it into a managed throw before the caller gets the object.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, ms_mascotresults pResults) : this(msparserPINVOKE.new_ms_peptide__SWIG_1(query, rank, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, ms_mascotresults.getCPtr(pResults)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3) : this(msparserPINVOKE.new_ms_peptide__SWIG_2(query, rank, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The fullest non-crosslink constructor adds the search phase, the summed, local and mono-link
  /// modification strings, the neutral-loss strings, and a loopLinks vector. The vector is passed
  /// by handle, and its wrapper keeps its own ownership flag.
  /// </summary>
  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, string summedModsStr, string localModsStr, string monoLinkStr, ms_linker_site_vector loopLinks, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, string primaryNlStr, string summedModsNlStr, string localModsNlStr, string substStr, string componentStr, ms_mascotresults pResults, bool storeReloadableInfo) : this(msparserPINVOKE.new_ms_peptide__SWIG_3(query, rank, (int)searchPhase, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, summedModsStr, localModsStr, monoLinkStr, ms_linker_site_vector.getCPtr(loopLinks), ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, primaryNlStr, summedModsNlStr, localModsNlStr, substStr, componentStr, ms_mascotresults.getCPtr(pResults), storeReloadableInfo), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, string summedModsStr, string localModsStr, string monoLinkStr, ms_linker_site_vector loopLinks, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, string primaryNlStr, string summedModsNlStr, string localModsNlStr, string substStr, string componentStr, ms_mascotresults pResults) : this(msparserPINVOKE.new_ms_peptide__SWIG_4(query, rank, (int)searchPhase, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, summedModsStr, localModsStr, monoLinkStr, ms_linker_site_vector.getCPtr(loopLinks), ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, primaryNlStr, summedModsNlStr, localModsNlStr, substStr, componentStr, ms_mascotresults.getCPtr(pResults)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, int missedCleavages, double mrCalc, double delta, double observed, int charge, int numIonsMatched, string peptideStr, int peaksUsedFromIons1, string varModsStr, string summedModsStr, string localModsStr, string monoLinkStr, ms_linker_site_vector loopLinks, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, string primaryNlStr, string summedModsNlStr, string localModsNlStr, string substStr, string componentStr) : this(msparserPINVOKE.new_ms_peptide__SWIG_5(query, rank, (int)searchPhase, missedCleavages, mrCalc, delta, observed, charge, numIonsMatched, peptideStr, peaksUsedFromIons1, varModsStr, summedModsStr, localModsStr, monoLinkStr, ms_linker_site_vector.getCPtr(loopLinks), ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, primaryNlStr, summedModsNlStr, localModsNlStr, substStr, componentStr), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds a match from two existing peptides and a linker site, with no peptide string or mass of
  /// its own. getCPtr leaves the ownership flags of pepAlpha, pepBeta and linkerSite unchanged, so
  /// each is still disposed by its own wrapper.
  /// </summary>
  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, double delta, double observed, int charge, int numIonsMatched, int peaksUsedFromIons1, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, ms_peptide pepAlpha, ms_peptide pepBeta, ms_linker_site linkerSite, ms_mascotresults pResults, bool storeReloadableInfo) : this(msparserPINVOKE.new_ms_peptide__SWIG_6(query, rank, (int)searchPhase, delta, observed, charge, numIonsMatched, peaksUsedFromIons1, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, ms_peptide.getCPtr(pepAlpha), ms_peptide.getCPtr(pepBeta), ms_linker_site.getCPtr(linkerSite), ms_mascotresults.getCPtr(pResults), storeReloadableInfo), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, double delta, double observed, int charge, int numIonsMatched, int peaksUsedFromIons1, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, ms_peptide pepAlpha, ms_peptide pepBeta, ms_linker_site linkerSite, ms_mascotresults pResults) : this(msparserPINVOKE.new_ms_peptide__SWIG_7(query, rank, (int)searchPhase, delta, observed, charge, numIonsMatched, peaksUsedFromIons1, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, ms_peptide.getCPtr(pepAlpha), ms_peptide.getCPtr(pepBeta), ms_linker_site.getCPtr(linkerSite), ms_mascotresults.getCPtr(pResults)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide(int query, int rank, SEARCH_PHASE searchPhase, double delta, double observed, int charge, int numIonsMatched, int peaksUsedFromIons1, double ionsScore, string seriesUsedStr, int peaksUsedFromIons2, int peaksUsedFromIons3, ms_peptide pepAlpha, ms_peptide pepBeta, ms_linker_site linkerSite) : this(msparserPINVOKE.new_ms_peptide__SWIG_8(query, rank, (int)searchPhase, delta, observed, charge, numIonsMatched, peaksUsedFromIons1, ionsScore, seriesUsedStr, peaksUsedFromIons2, peaksUsedFromIons3, ms_peptide.getCPtr(pepAlpha), ms_peptide.getCPtr(pepBeta), ms_linker_site.getCPtr(linkerSite)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copy constructor. The native copy is a new object owned by this wrapper, independent of src's
  /// wrapper for disposal.
  /// </summary>
  public ms_peptide(ms_peptide src) : this(msparserPINVOKE.new_ms_peptide__SWIG_9(ms_peptide.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies into the existing native object, so ownership and the handle stay the same. There is no
  /// pending-exception check after this call.
  /// </summary>
  public void copyFrom(ms_peptide src) {
    msparserPINVOKE.ms_peptide_copyFrom(swigCPtr, ms_peptide.getCPtr(src));
  }

  /// <summary>
  /// Returns the native result directly, with no pending-exception check.
  /// </summary>
  public bool clearReloadableInfo() {
    bool ret = msparserPINVOKE.ms_peptide_clearReloadableInfo(swigCPtr);
    return ret;
  }

  /// <summary>
  /// One native call fills 23 out parameters, OUTPUT plus arg1 to arg22, in the order of the native
  /// signature; the names carry no meaning beyond that position. The bool is returned only after
  /// any queued native exception has been rethrown.
  /// </summary>
  public bool getAllProperties(out int OUTPUT, out int arg1, out int arg2, out int arg3, out double arg4, out double arg5, out double arg6, out int arg7, out int arg8, out string arg9, out int arg10, out string arg11, out string arg12, out string arg13, out string arg14, out double arg15, out string arg16, out int arg17, out int arg18, out string arg19, out string arg20, out string arg21, out string arg22) {
    bool ret = msparserPINVOKE.ms_peptide_getAllProperties(swigCPtr, out OUTPUT, out arg1, out arg2, out arg3, out arg4, out arg5, out arg6, out arg7, out arg8, out arg9, out arg10, out arg11, out arg12, out arg13, out arg14, out arg15, out arg16, out arg17, out arg18, out arg19, out arg20, out arg21, out arg22);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getQuery() {
    int ret = msparserPINVOKE.ms_peptide_getQuery(swigCPtr);
    return ret;
  }

  public int getRank() {
    int ret = msparserPINVOKE.ms_peptide_getRank(swigCPtr);
    return ret;
  }

  /// <summary>
  /// setRank and setPrettyRank store separate values: getRank and getPrettyRank read through
  /// different native entry points.
  /// </summary>
  public void setRank(int rank) {
    msparserPINVOKE.ms_peptide_setRank(swigCPtr, rank);
  }

  public int getPrettyRank() {
    int ret = msparserPINVOKE.ms_peptide_getPrettyRank(swigCPtr);
    return ret;
  }

  public void setPrettyRank(int rank) {
    msparserPINVOKE.ms_peptide_setPrettyRank(swigCPtr, rank);
  }

  public int getAmbiguityGroupId() {
    int ret = msparserPINVOKE.ms_peptide_getAmbiguityGroupId(swigCPtr);
    return ret;
  }

  public void setAmbiguityGroupId(int group) {
    msparserPINVOKE.ms_peptide_setAmbiguityGroupId(swigCPtr, group);
  }

  public bool getAnyMatch() {
    bool ret = msparserPINVOKE.ms_peptide_getAnyMatch(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Sets the pattern for the paired getters below: one overload passes psmComponent as an int, and
  /// the parameterless one calls a separate native function. Do not assume the parameterless one
  /// equals passing PSM_COMPLETE, since that is decided natively.
  /// </summary>
  public int getMissedCleavages(PSM psmComponent) {
    int ret = msparserPINVOKE.ms_peptide_getMissedCleavages__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public int getMissedCleavages() {
    int ret = msparserPINVOKE.ms_peptide_getMissedCleavages__SWIG_1(swigCPtr);
    return ret;
  }

  public double getMrCalc(PSM psmComponent) {
    double ret = msparserPINVOKE.ms_peptide_getMrCalc__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public double getMrCalc() {
    double ret = msparserPINVOKE.ms_peptide_getMrCalc__SWIG_1(swigCPtr);
    return ret;
  }

  public double getDelta() {
    double ret = msparserPINVOKE.ms_peptide_getDelta(swigCPtr);
    return ret;
  }

  public double getObserved() {
    double ret = msparserPINVOKE.ms_peptide_getObserved(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Read through its own native entry point; this wrapper does not compute it from getObserved and
  /// getCharge.
  /// </summary>
  public double getMrExperimental() {
    double ret = msparserPINVOKE.ms_peptide_getMrExperimental(swigCPtr);
    return ret;
  }

  public int getCharge() {
    int ret = msparserPINVOKE.ms_peptide_getCharge(swigCPtr);
    return ret;
  }

  public int getNumIonsMatched() {
    int ret = msparserPINVOKE.ms_peptide_getNumIonsMatched(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Three overloads reach three distinct native functions: with component and substitution flag,
  /// with the flag only, and with neither.
  /// </summary>
  public string getPeptideStr(bool substituteAmbiguous, PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getPeptideStr__SWIG_0(swigCPtr, substituteAmbiguous, (int)psmComponent);
    return ret;
  }

  public string getPeptideStr(bool substituteAmbiguous) {
    string ret = msparserPINVOKE.ms_peptide_getPeptideStr__SWIG_1(swigCPtr, substituteAmbiguous);
    return ret;
  }

  public string getPeptideStr() {
    string ret = msparserPINVOKE.ms_peptide_getPeptideStr__SWIG_2(swigCPtr);
    return ret;
  }

  public int getPeptideLength(PSM psmComponent) {
    int ret = msparserPINVOKE.ms_peptide_getPeptideLength__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public int getPeptideLength() {
    int ret = msparserPINVOKE.ms_peptide_getPeptideLength__SWIG_1(swigCPtr);
    return ret;
  }

  public int getPeaksUsedFromIons1() {
    int ret = msparserPINVOKE.ms_peptide_getPeaksUsedFromIons1(swigCPtr);
    return ret;
  }

  public int getPeaksUsedFromIons2() {
    int ret = msparserPINVOKE.ms_peptide_getPeaksUsedFromIons2(swigCPtr);
    return ret;
  }

  public int getPeaksUsedFromIons3() {
    int ret = msparserPINVOKE.ms_peptide_getPeaksUsedFromIons3(swigCPtr);
    return ret;
  }

  public string getVarModsStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getVarModsStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getVarModsStr() {
    string ret = msparserPINVOKE.ms_peptide_getVarModsStr__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Mod-string setters check for queued native exceptions after the call, so an input the native
  /// side rejects surfaces as a managed exception. The matching getters do not check.
  /// </summary>
  public void setVarModsStr(string str, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setVarModsStr__SWIG_0(swigCPtr, str, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setVarModsStr(string str) {
    msparserPINVOKE.ms_peptide_setVarModsStr__SWIG_1(swigCPtr, str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getSummedModsStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getSummedModsStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getSummedModsStr() {
    string ret = msparserPINVOKE.ms_peptide_getSummedModsStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setSummedModsStr(string str, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setSummedModsStr__SWIG_0(swigCPtr, str, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setSummedModsStr(string str) {
    msparserPINVOKE.ms_peptide_setSummedModsStr__SWIG_1(swigCPtr, str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getLocalModsStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getLocalModsStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getLocalModsStr() {
    string ret = msparserPINVOKE.ms_peptide_getLocalModsStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setLocalModsStr(string str, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setLocalModsStr__SWIG_0(swigCPtr, str, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setLocalModsStr(string str) {
    msparserPINVOKE.ms_peptide_setLocalModsStr__SWIG_1(swigCPtr, str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Has no setter; only getLocalModsStr has a matching setLocalModsStr.
  /// </summary>
  public string getParsedLocalModsStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getParsedLocalModsStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getParsedLocalModsStr() {
    string ret = msparserPINVOKE.ms_peptide_getParsedLocalModsStr__SWIG_1(swigCPtr);
    return ret;
  }

  public double getIonsScore() {
    double ret = msparserPINVOKE.ms_peptide_getIonsScore(swigCPtr);
    return ret;
  }

  public double getExpectationValue() {
    double ret = msparserPINVOKE.ms_peptide_getExpectationValue(swigCPtr);
    return ret;
  }

  public string getSeriesUsedStr() {
    string ret = msparserPINVOKE.ms_peptide_getSeriesUsedStr(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The other peptide goes through getCPtr, so a null argument reaches native code as a null
  /// pointer rather than failing here.
  /// </summary>
  public bool isSamePeptideStr(ms_peptide peptide, bool substituteAmbiguous) {
    bool ret = msparserPINVOKE.ms_peptide_isSamePeptideStr__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), substituteAmbiguous);
    return ret;
  }

  public bool isSamePeptideStr(ms_peptide peptide) {
    bool ret = msparserPINVOKE.ms_peptide_isSamePeptideStr__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide));
    return ret;
  }

  public bool isSameVarModsStr(ms_peptide peptide) {
    bool ret = msparserPINVOKE.ms_peptide_isSameVarModsStr(swigCPtr, ms_peptide.getCPtr(peptide));
    return ret;
  }

  public bool isSameSummedModsStr(ms_peptide peptide) {
    bool ret = msparserPINVOKE.ms_peptide_isSameSummedModsStr(swigCPtr, ms_peptide.getCPtr(peptide));
    return ret;
  }

  public int getFirstProtAppearedIn() {
    int ret = msparserPINVOKE.ms_peptide_getFirstProtAppearedIn(swigCPtr);
    return ret;
  }

  public void setFirstProtAppearedIn(int n) {
    msparserPINVOKE.ms_peptide_setFirstProtAppearedIn(swigCPtr, n);
  }

  /// <summary>
  /// Returns nothing and checks no pending exception, so callers get no signal from this wrapper
  /// about whether it changed anything.
  /// </summary>
  public void makeUnassigned() {
    msparserPINVOKE.ms_peptide_makeUnassigned(swigCPtr);
  }

  public double getIonsIntensity() {
    double ret = msparserPINVOKE.ms_peptide_getIonsIntensity(swigCPtr);
    return ret;
  }

  public void setIonsIntensity(double n) {
    msparserPINVOKE.ms_peptide_setIonsIntensity(swigCPtr, n);
  }

  /// <summary>
  /// A zero pointer becomes null. Otherwise the returned wrapper is non-owning, so disposing or
  /// finalizing it never deletes the native protein.
  /// </summary>
  public ms_protein getProtein(int num) {
    IntPtr cPtr = msparserPINVOKE.ms_peptide_getProtein(swigCPtr, num);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public vectori getProteins() {
    // The returned vectori owns a new native vector. The caller should dispose it, and it does not
    // track later changes to this peptide's proteins.
    vectori ret = new vectori(msparserPINVOKE.ms_peptide_getProteins(swigCPtr), true);
    return ret;
  }

  public int getNumProteins() {
    int ret = msparserPINVOKE.ms_peptide_getNumProteins(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Adds by passing the protein's handle. The protein wrapper keeps its ownership flag, so this
  /// peptide does not take over its disposal.
  /// </summary>
  public void addProtein(ms_protein protein) {
    msparserPINVOKE.ms_peptide_addProtein__SWIG_0(swigCPtr, ms_protein.getCPtr(protein));
  }

  /// <summary>
  /// Adds by number instead of by object, without any native protein wrapper.
  /// </summary>
  public void addProtein(int hitNumber) {
    msparserPINVOKE.ms_peptide_addProtein__SWIG_1(swigCPtr, hitNumber);
  }

  public string getAmbiguityString(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getAmbiguityString__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getAmbiguityString() {
    string ret = msparserPINVOKE.ms_peptide_getAmbiguityString__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the native success flag, but only after any queued native exception has been rethrown.
  /// Callers can therefore see either false or an exception.
  /// </summary>
  public bool setAmbiguityString(string val, PSM psmComponent) {
    bool ret = msparserPINVOKE.ms_peptide_setAmbiguityString__SWIG_0(swigCPtr, val, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same as the two-argument form but through the native overload without a component.
  /// </summary>
  public bool setAmbiguityString(string val) {
    bool ret = msparserPINVOKE.ms_peptide_setAmbiguityString__SWIG_1(swigCPtr, val);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getPrimaryNlStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getPrimaryNlStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getPrimaryNlStr() {
    string ret = msparserPINVOKE.ms_peptide_getPrimaryNlStr__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The neutral-loss setters, here and for summed and local mods, follow the same pattern: a value
  /// plus an optional component, and a pending-exception check after the call.
  /// </summary>
  public void setPrimaryNlStr(string value, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setPrimaryNlStr__SWIG_0(swigCPtr, value, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setPrimaryNlStr(string value) {
    msparserPINVOKE.ms_peptide_setPrimaryNlStr__SWIG_1(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getSummedModsNlStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getSummedModsNlStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getSummedModsNlStr() {
    string ret = msparserPINVOKE.ms_peptide_getSummedModsNlStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setSummedModsNlStr(string value, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setSummedModsNlStr__SWIG_0(swigCPtr, value, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setSummedModsNlStr(string value) {
    msparserPINVOKE.ms_peptide_setSummedModsNlStr__SWIG_1(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getLocalModsNlStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getLocalModsNlStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getLocalModsNlStr() {
    string ret = msparserPINVOKE.ms_peptide_getLocalModsNlStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setLocalModsNlStr(string value, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setLocalModsNlStr__SWIG_0(swigCPtr, value, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setLocalModsNlStr(string value) {
    msparserPINVOKE.ms_peptide_setLocalModsNlStr__SWIG_1(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getMonoLinkStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getMonoLinkStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getMonoLinkStr() {
    string ret = msparserPINVOKE.ms_peptide_getMonoLinkStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setMonoLinkStr(string value, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setMonoLinkStr__SWIG_0(swigCPtr, value, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setMonoLinkStr(string value) {
    msparserPINVOKE.ms_peptide_setMonoLinkStr__SWIG_1(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// A flag stored natively and set by setIsFromErrorTolerant. It is separate from the SEARCH_PHASE
  /// value given at construction as far as this wrapper shows.
  /// </summary>
  public bool getIsFromErrorTolerant() {
    bool ret = msparserPINVOKE.ms_peptide_getIsFromErrorTolerant(swigCPtr);
    return ret;
  }

  public void setIsFromErrorTolerant(bool isFromErrorTolerant) {
    msparserPINVOKE.ms_peptide_setIsFromErrorTolerant(swigCPtr, isFromErrorTolerant);
  }

  public string getComponentStr(PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptide_getComponentStr__SWIG_0(swigCPtr, (int)psmComponent);
    return ret;
  }

  public string getComponentStr() {
    string ret = msparserPINVOKE.ms_peptide_getComponentStr__SWIG_1(swigCPtr);
    return ret;
  }

  public void setComponentStr(string value, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_setComponentStr__SWIG_0(swigCPtr, value, (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setComponentStr(string value) {
    msparserPINVOKE.ms_peptide_setComponentStr__SWIG_1(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool getLessThanMinPepLen() {
    bool ret = msparserPINVOKE.ms_peptide_getLessThanMinPepLen(swigCPtr);
    return ret;
  }

  /// <summary>
  /// tolu and mass_type are passed through as strings. Any native complaint about them comes back
  /// through the pending-exception check as a managed exception.
  /// </summary>
  public int getNum13C(double tol, string tolu, string mass_type) {
    int ret = msparserPINVOKE.ms_peptide_getNum13C(swigCPtr, tol, tolu, mass_type);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes three scores in one call. Nothing here validates their ranges before they reach native
  /// code.
  /// </summary>
  public void setPercolatorScores(double posteriorErrorProbability, double qValue, double internalPercolatorScore) {
    msparserPINVOKE.ms_peptide_setPercolatorScores(swigCPtr, posteriorErrorProbability, qValue, internalPercolatorScore);
  }

  /// <summary>
  /// Lets callers test whether percolator results exist before reading them with
  /// getPercolatorScores.
  /// </summary>
  public bool anyPercolatorResults() {
    bool ret = msparserPINVOKE.ms_peptide_anyPercolatorResults(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Four doubles come back through out parameters, filled in order by the native call. No
  /// pending-exception check follows.
  /// </summary>
  public void getPercolatorScores(out double OUTPUT, out double arg1, out double arg2, out double arg3) {
    msparserPINVOKE.ms_peptide_getPercolatorScores(swigCPtr, out OUTPUT, out arg1, out arg2, out arg3);
  }

  public bool getIsFromLibrary() {
    bool ret = msparserPINVOKE.ms_peptide_getIsFromLibrary(swigCPtr);
    return ret;
  }

  public void setIsFromLibrary(bool isFromLibrary) {
    msparserPINVOKE.ms_peptide_setIsFromLibrary(swigCPtr, isFromLibrary);
  }

  /// <summary>
  /// The two flags are raw bool pointers wrapped as SWIGTYPE_p_bool, so results are written through
  /// those pointers rather than returned. A null wrapper sends a null pointer.
  /// </summary>
  public void getAnyProteinTermination(SWIGTYPE_p_bool isNterminus, SWIGTYPE_p_bool isCterminus, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_getAnyProteinTermination__SWIG_0(swigCPtr, SWIGTYPE_p_bool.getCPtr(isNterminus), SWIGTYPE_p_bool.getCPtr(isCterminus), (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void getAnyProteinTermination(SWIGTYPE_p_bool isNterminus, SWIGTYPE_p_bool isCterminus) {
    msparserPINVOKE.ms_peptide_getAnyProteinTermination__SWIG_1(swigCPtr, SWIGTYPE_p_bool.getCPtr(isNterminus), SWIGTYPE_p_bool.getCPtr(isCterminus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Stored natively and read back by getInternalSortingScore; the wrapper does no arithmetic on
  /// it.
  /// </summary>
  public void setInternalSortingScore(double s) {
    msparserPINVOKE.ms_peptide_setInternalSortingScore(swigCPtr, s);
  }

  public double getInternalSortingScore() {
    double ret = msparserPINVOKE.ms_peptide_getInternalSortingScore(swigCPtr);
    return ret;
  }

  public int getNumberOfLinkedPeptides() {
    int ret = msparserPINVOKE.ms_peptide_getNumberOfLinkedPeptides(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Fills a vector the caller supplies and owns. The returning overload below instead allocates a
  /// new vector that the caller must dispose.
  /// </summary>
  public void getIntactLinks(ms_linker_site_vector vec) {
    msparserPINVOKE.ms_peptide_getIntactLinks__SWIG_0(swigCPtr, ms_linker_site_vector.getCPtr(vec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_linker_site_vector getIntactLinks() {
    // The new ms_linker_site_vector owns its native vector, so it is freed when that wrapper is
    // disposed or finalized.
    ms_linker_site_vector ret = new ms_linker_site_vector(msparserPINVOKE.ms_peptide_getIntactLinks__SWIG_1(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Fill-in variants take a caller-owned vector and check for queued native exceptions. The
  /// returning variants below do not check.
  /// </summary>
  public void getLoopLinks(ms_linker_site_vector vec, PSM psmComponent) {
    msparserPINVOKE.ms_peptide_getLoopLinks__SWIG_0(swigCPtr, ms_linker_site_vector.getCPtr(vec), (int)psmComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void getLoopLinks(ms_linker_site_vector vec) {
    msparserPINVOKE.ms_peptide_getLoopLinks__SWIG_1(swigCPtr, ms_linker_site_vector.getCPtr(vec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns a new owned vector for the chosen component. The parameterless overload below calls a
  /// separate native function and does not pass a default component.
  /// </summary>
  public ms_linker_site_vector getLoopLinks(PSM psmComponent) {
    ms_linker_site_vector ret = new ms_linker_site_vector(msparserPINVOKE.ms_peptide_getLoopLinks__SWIG_2(swigCPtr, (int)psmComponent), true);
    return ret;
  }

  public ms_linker_site_vector getLoopLinks() {
    ms_linker_site_vector ret = new ms_linker_site_vector(msparserPINVOKE.ms_peptide_getLoopLinks__SWIG_3(swigCPtr), true);
    return ret;
  }

}

}

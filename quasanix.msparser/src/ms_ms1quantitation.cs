/*
 * Exposes a native MS1 quantitation engine to managed code: every method forwards to
 * msparserPINVOKE with the native pointer, and many calls then check for a pending native
 * exception and rethrow it in managed code. An engine comes from the public constructor or from
 * the static factories that open saved cdb or XML results. Its instance methods then read matches,
 * hits, groups and protein ratios, edit the match list, and save, load or merge results. Returned
 * wrappers differ in ownership: owned ones delete their native object when disposed, while
 * borrowed ones leave it in place.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

 public class ms_ms1quantitation : ms_customquantitation {
  /// <summary>
  /// Native pointer for this derived type. The base class is given the upcast pointer, and every
  /// instance call in this class passes this one.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// Adopts an existing native pointer; cMemoryOwn decides whether Dispose will delete it, so pass
  /// true only when nothing else frees that object.
  /// </summary>
  internal ms_ms1quantitation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quantitation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quantitation obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers native ownership out. It throws ApplicationException if this wrapper doesn't own the
  /// memory; otherwise it clears the flag so the Dispose that follows skips the delete, and it
  /// returns the pointer, which stays valid. A null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quantitation obj) {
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
  /// Runs under a lock on this wrapper. The flag is cleared before the native delete and the handle
  /// is zeroed afterwards, so a second Dispose finds a zero handle or a false flag and deletes
  /// nothing; base.Dispose is reached in every case.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quantitation(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a native engine that this wrapper owns. The wrapper is built around the returned
  /// pointer before the pending-exception check, so a native failure still surfaces as a thrown
  /// exception from this constructor.
  /// </summary>
  public ms_ms1quantitation(ms_peptidesummary summary, ms_quant_method method) : this(msparserPINVOKE.new_ms_ms1quantitation(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getNumPeptideStatuses() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumPeptideStatuses(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each call wraps the native result as owned, so the returned status should be disposed to free
  /// its native object; no pending-exception check follows this call.
  /// </summary>
  public ms_ms1quant_peptide_status getPeptideStatus(int index) {
    ms_ms1quant_peptide_status ret = new ms_ms1quant_peptide_status(msparserPINVOKE.ms_ms1quantitation_getPeptideStatus(swigCPtr, index), true);
    return ret;
  }

  public int getNumHits() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumHits(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns null when the native side yields a zero pointer; otherwise it returns a borrowed
  /// wrapper whose Dispose leaves the native protein in place.
  /// </summary>
  public ms_protein getHit(int index1) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_getHit(swigCPtr, index1);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public int getNumProteinFamilies() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumProteinFamilies(swigCPtr);
    return ret;
  }

  public int getNumMatches() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumMatches(swigCPtr);
    return ret;
  }

  public ms_ms1quant_match getMatch(int index) {
    // Returns an owned wrapper, like getPeptideStatus; unlike the key overload below, this one
    // checks for no pending exception.
    ms_ms1quant_match ret = new ms_ms1quant_match(msparserPINVOKE.ms_ms1quantitation_getMatch__SWIG_0(swigCPtr, index), true);
    return ret;
  }

  /// <summary>
  /// Looks the match up by key; a native failure surfaces as the rethrown pending exception rather
  /// than through the return value.
  /// </summary>
  public ms_ms1quant_match getMatch(ms_peptide_quant_key key) {
    ms_ms1quant_match ret = new ms_ms1quant_match(msparserPINVOKE.ms_ms1quantitation_getMatch__SWIG_1(swigCPtr, ms_peptide_quant_key.getCPtr(key)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void clearMatches() {
    msparserPINVOKE.ms_ms1quantitation_clearMatches(swigCPtr);
  }

  /// <summary>
  /// The enum status crosses the boundary as its int value. The two overloads call separate native
  /// entries, and the shorter one has no hit argument.
  /// </summary>
  public void addMatchStatus(ms_peptide peptide, ms_ms1quant_peptide_status.peptideStatus status, ms_protein hit) {
    msparserPINVOKE.ms_ms1quantitation_addMatchStatus__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), (int)status, ms_protein.getCPtr(hit));
  }

  public void addMatchStatus(ms_peptide peptide, ms_ms1quant_peptide_status.peptideStatus status) {
    msparserPINVOKE.ms_ms1quantitation_addMatchStatus__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), (int)status);
  }

  /// <summary>
  /// The component-name string and sub-project id are forwarded unchanged; the four-argument
  /// overload calls a separate native entry that takes no id.
  /// </summary>
  public void addMatchPeptide(ms_protein hit, ms_peptide peptide, ms_quant_component component, string matchBelongsToComponent, int thisSubProjectId) {
    msparserPINVOKE.ms_ms1quantitation_addMatchPeptide__SWIG_0(swigCPtr, ms_protein.getCPtr(hit), ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), matchBelongsToComponent, thisSubProjectId);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void addMatchPeptide(ms_protein hit, ms_peptide peptide, ms_quant_component component, string matchBelongsToComponent) {
    msparserPINVOKE.ms_ms1quantitation_addMatchPeptide__SWIG_1(swigCPtr, ms_protein.getCPtr(hit), ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), matchBelongsToComponent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns the native result for siblingMatch and newCharge as an owned wrapper, so dispose it
  /// when done.
  /// </summary>
  public ms_ms1quant_match addMatchInferred(ms_ms1quant_match siblingMatch, int newCharge) {
    ms_ms1quant_match ret = new ms_ms1quant_match(msparserPINVOKE.ms_ms1quantitation_addMatchInferred(swigCPtr, ms_ms1quant_match.getCPtr(siblingMatch), newCharge), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Removes by key; a native failure is rethrown as the pending exception.
  /// </summary>
  public void removeMatch(ms_peptide_quant_key matchKey) {
    msparserPINVOKE.ms_ms1quantitation_removeMatch(swigCPtr, ms_peptide_quant_key.getCPtr(matchKey));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The caller's status object is passed by pointer together with query and rank, so the native
  /// call can write into it; the bool comes back unchanged.
  /// </summary>
  public bool findPeptideStatus(int query, int rank, ms_ms1quant_peptide_status peptideStatus) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_findPeptideStatus(swigCPtr, query, rank, ms_ms1quant_peptide_status.getCPtr(peptideStatus));
    return ret;
  }

  /// <summary>
  /// Uses the same pattern as findPeptideStatus, with the match object passed by pointer and keyed
  /// by matchKey; this one also checks for a pending exception.
  /// </summary>
  public bool findMatch(ms_peptide_quant_key matchKey, ms_ms1quant_match match) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_findMatch(swigCPtr, ms_peptide_quant_key.getCPtr(matchKey), ms_ms1quant_match.getCPtr(match));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns null on a zero pointer; otherwise the wrapper is borrowed, so disposing it leaves the
  /// native averaging data alive.
  /// </summary>
  public ms_ms1quant_average_results getAverageResults() {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_getAverageResults(swigCPtr);
    ms_ms1quant_average_results ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_average_results(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Returns the native success flag; failures raised as native exceptions are rethrown here
  /// instead.
  /// </summary>
  public bool loadXmlFile(string filename, string xmlSchemaPath) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_loadXmlFile(swigCPtr, filename, xmlSchemaPath);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// completeReport and saveTimeAlignmentData pass through unchanged; the two-argument overload
  /// calls its own native entry without the alignment flag.
  /// </summary>
  public bool saveXmlFile(string xmlFilename, bool completeReport, bool saveTimeAlignmentData) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_saveXmlFile__SWIG_0(swigCPtr, xmlFilename, completeReport, saveTimeAlignmentData);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveXmlFile(string xmlFilename, bool completeReport) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_saveXmlFile__SWIG_1(swigCPtr, xmlFilename, completeReport);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Loads from a cdb file plus its cache file; the shorter overload omits
  /// revalidateQualityThresholds and uses a separate native entry.
  /// </summary>
  public bool loadCdbFile(string cdbFilename, string cacheFilename, bool revalidateQualityThresholds) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_loadCdbFile__SWIG_0(swigCPtr, cdbFilename, cacheFilename, revalidateQualityThresholds);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool loadCdbFile(string cdbFilename, string cacheFilename) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_loadCdbFile__SWIG_1(swigCPtr, cdbFilename, cacheFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Saves to a cdb file and a cache file, and returns the native success flag.
  /// </summary>
  public bool saveCdbFile(string cdbFilename, string cacheFilename, bool createEmptyMissingComponents) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_saveCdbFile__SWIG_0(swigCPtr, cdbFilename, cacheFilename, createEmptyMissingComponents);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The shorter overload omits createEmptyMissingComponents and uses its own native entry.
  /// </summary>
  public bool saveCdbFile(string cdbFilename, string cacheFilename) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_saveCdbFile__SWIG_1(swigCPtr, cdbFilename, cacheFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Both summary getters wrap the native pointer as borrowed and build the wrapper without testing
  /// for a zero pointer.
  /// </summary>
  public ms_peptidesummary getPeptideSummary() {
    ms_peptidesummary ret = new ms_peptidesummary(msparserPINVOKE.ms_ms1quantitation_getPeptideSummary(swigCPtr), false);
    return ret;
  }

  public ms_peptidesummary getSummary() {
    ms_peptidesummary ret = new ms_peptidesummary(msparserPINVOKE.ms_ms1quantitation_getSummary(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Translates a varmods string through the native engine; pending native exceptions are rethrown.
  /// </summary>
  public string getReadableVarMods(string varmods) {
    string ret = msparserPINVOKE.ms_ms1quantitation_getReadableVarMods(swigCPtr, varmods);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getReadableVarModsConcise(string varmods) {
    string ret = msparserPINVOKE.ms_ms1quantitation_getReadableVarModsConcise(swigCPtr, varmods);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getLabelFree(string peptideStr, string varMods, string summedMods, ms_quant_component comp) {
    string ret = msparserPINVOKE.ms_ms1quantitation_getLabelFree(swigCPtr, peptideStr, varMods, summedMods, ms_quant_component.getCPtr(comp));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getNumMatchesForHit(int hitId, int memberNumber) {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumMatchesForHit(swigCPtr, hitId, memberNumber);
    return ret;
  }

  /// <summary>
  /// Takes the same hitId and memberNumber pair as getNumMatchesForHit; each result is an owned
  /// wrapper that should be disposed.
  /// </summary>
  public ms_ms1quant_match getMatchForHit(int index, int hitId, int memberNumber) {
    ms_ms1quant_match ret = new ms_ms1quant_match(msparserPINVOKE.ms_ms1quantitation_getMatchForHit(swigCPtr, index, hitId, memberNumber), true);
    return ret;
  }

  public int getNumGroups() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumGroups(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The group accessors take groupIndex1 as named and return native ints without a
  /// pending-exception check.
  /// </summary>
  public int getDatasourceForGroup(int groupIndex1) {
    int ret = msparserPINVOKE.ms_ms1quantitation_getDatasourceForGroup(swigCPtr, groupIndex1);
    return ret;
  }

  public int getNumMatchesForGroup(int groupIndex1) {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumMatchesForGroup(swigCPtr, groupIndex1);
    return ret;
  }

  public ms_ms1quant_match getMatchForGroup(int matchIndex1, int groupIndex1) {
    ms_ms1quant_match ret = new ms_ms1quant_match(msparserPINVOKE.ms_ms1quantitation_getMatchForGroup(swigCPtr, matchIndex1, groupIndex1), true);
    return ret;
  }

  /// <summary>
  /// Overrides the base quantitation's ratio getter; the five-argument form also passes include and
  /// exclude key vectors by pointer. The returned ratio wrapper is owned, so the caller disposes
  /// it.
  /// </summary>
  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_ms1quantitation_getProteinRatio__SWIG_0(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector includeKeys, ms_peptide_quant_key_vector excludeKeys) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_ms1quantitation_getProteinRatio__SWIG_1(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(includeKeys), ms_peptide_quant_key_vector.getCPtr(excludeKeys)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns an owned vector of doubles. getAllProteinRatioFlags, getAllProteinRatioValues and
  /// getAllProteinRatioPepSeqs take the same accession, dbIdx and ratioName triple and also return
  /// owned containers.
  /// </summary>
  public override vectord getAllProteinRatios(string accession, int dbIdx, string ratioName) {
    vectord ret = new vectord(msparserPINVOKE.ms_ms1quantitation_getAllProteinRatios(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t getAllProteinRatioFlags(string accession, int dbIdx, string ratioName) {
    SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t ret = new SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t(msparserPINVOKE.ms_ms1quantitation_getAllProteinRatioFlags(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public VecVecdouble getAllProteinRatioValues(string accession, int dbIdx, string ratioName) {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_ms1quantitation_getAllProteinRatioValues(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public VectorString getAllProteinRatioPepSeqs(string accession, int dbIdx, string ratioName) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_ms1quantitation_getAllProteinRatioPepSeqs(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isAverageProtocol() {
    bool ret = msparserPINVOKE.ms_ms1quantitation_isAverageProtocol(swigCPtr);
    return ret;
  }

  public void setAverageReferenceProtein(string accession, int dbIdx, bool isReferenceUserSelected) {
    msparserPINVOKE.ms_ms1quantitation_setAverageReferenceProtein(swigCPtr, accession, dbIdx, isReferenceUserSelected);
  }

  /// <summary>
  /// These setters have no pending-exception check; the parameterless setAverageNumPeptides
  /// overload calls a separate native entry instead of passing a value.
  /// </summary>
  public void setAverageNumPeptides(uint num) {
    msparserPINVOKE.ms_ms1quantitation_setAverageNumPeptides__SWIG_0(swigCPtr, num);
  }

  public void setAverageNumPeptides() {
    msparserPINVOKE.ms_ms1quantitation_setAverageNumPeptides__SWIG_1(swigCPtr);
  }

  public void setAverageSelection(string value) {
    msparserPINVOKE.ms_ms1quantitation_setAverageSelection(swigCPtr, value);
  }

  /// <summary>
  /// Two results come back through out parameters, a double and then an int, both filled by the
  /// native call; the bool is the native return value.
  /// </summary>
  public bool getAveragePeptideIntensity(string accession, int dbIdx, out double OUTPUT, out int arg3, ms_peptide_quant_key_vector includeKeys, ms_peptide_quant_key_vector excludeKeys) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_getAveragePeptideIntensity(swigCPtr, accession, dbIdx, out OUTPUT, out arg3, ms_peptide_quant_key_vector.getCPtr(includeKeys), ms_peptide_quant_key_vector.getCPtr(excludeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns an owned int vector; dispose it to free the native memory.
  /// </summary>
  public vectori getQuantitationDatasources() {
    vectori ret = new vectori(msparserPINVOKE.ms_ms1quantitation_getQuantitationDatasources(swigCPtr), true);
    return ret;
  }

  public int getNumMatchedPeptideStatuses() {
    int ret = msparserPINVOKE.ms_ms1quantitation_getNumMatchedPeptideStatuses(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The charge-state set is passed by pointer, together with the group index and the range from
  /// minCharge to maxCharge.
  /// </summary>
  public void initGroupChargeStates(SWIGTYPE_p_std__setT_int_t calc_chargestates, int iGroup1, int minCharge, int maxCharge) {
    msparserPINVOKE.ms_ms1quantitation_initGroupChargeStates(swigCPtr, SWIGTYPE_p_std__setT_int_t.getCPtr(calc_chargestates), iGroup1, minCharge, maxCharge);
  }

  public void calc_complete() {
    msparserPINVOKE.ms_ms1quantitation_calc_complete(swigCPtr);
  }

  /// <summary>
  /// The enum value crosses the boundary as its int; for BUGFIX_12409 that int is 12409.
  /// </summary>
  public bool isDataCached(MS1QUANT_BUGFIX_NUM bugNum) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_isDataCached(swigCPtr, (int)bugNum);
    return ret;
  }

  /// <summary>
  /// Returns a borrowed wrapper built without a zero-pointer test, so its Dispose doesn't free the
  /// alignment data.
  /// </summary>
  public ms_ms1quant_time_align getTimeAlignmentData() {
    ms_ms1quant_time_align ret = new ms_ms1quant_time_align(msparserPINVOKE.ms_ms1quantitation_getTimeAlignmentData(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Counts over the active key vector, which is passed by pointer; pending native exceptions are
  /// rethrown.
  /// </summary>
  public override int countDistinctPeptides(ms_peptide_quant_key_vector activeKeys) {
    int ret = msparserPINVOKE.ms_ms1quantitation_countDistinctPeptides(swigCPtr, ms_peptide_quant_key_vector.getCPtr(activeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Static factory that returns null on a zero pointer, and otherwise a wrapper created with
  /// ownership false, so disposing it doesn't delete the native engine. The wrapper is built before
  /// the pending-exception check, so a native failure still throws.
  /// </summary>
  public static ms_ms1quantitation openQuantitationCdbResults(ms_peptidesummary summary, ms_quant_method method, string cdbFilename, string cacheFilename, ms_quant_method originalMethod) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_openQuantitationCdbResults__SWIG_0(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method), cdbFilename, cacheFilename, ms_quant_method.getCPtr(originalMethod));
    ms_ms1quantitation ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quantitation(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Behaves the same as the factory above but has no originalMethod argument and calls its own
  /// native entry.
  /// </summary>
  public static ms_ms1quantitation openQuantitationCdbResults(ms_peptidesummary summary, ms_quant_method method, string cdbFilename, string cacheFilename) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_openQuantitationCdbResults__SWIG_1(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method), cdbFilename, cacheFilename);
    ms_ms1quantitation ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quantitation(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// XML counterpart of the cdb factories, with the same rules for null and for borrowed ownership;
  /// the shorter overloads drop originalMethod first and then xmlSchemaPath.
  /// </summary>
  public static ms_ms1quantitation openQuantitationXmlResults(ms_peptidesummary summary, ms_quant_method method, string filename, string xmlSchemaPath, ms_quant_method originalMethod) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_openQuantitationXmlResults__SWIG_0(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method), filename, xmlSchemaPath, ms_quant_method.getCPtr(originalMethod));
    ms_ms1quantitation ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quantitation(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static ms_ms1quantitation openQuantitationXmlResults(ms_peptidesummary summary, ms_quant_method method, string filename, string xmlSchemaPath) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_openQuantitationXmlResults__SWIG_1(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method), filename, xmlSchemaPath);
    ms_ms1quantitation ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quantitation(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static ms_ms1quantitation openQuantitationXmlResults(ms_peptidesummary summary, ms_quant_method method, string filename) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quantitation_openQuantitationXmlResults__SWIG_2(ms_peptidesummary.getCPtr(summary), ms_quant_method.getCPtr(method), filename);
    ms_ms1quantitation ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quantitation(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Merges several cdb results, pairing cdbFilenames with cacheFilenames. The flags cross as their
  /// int bit mask, so a combined value such as MERGE_QUANT_DEFAULT_REPLICATE_METHOD passes as the
  /// single int 7.
  /// </summary>
  public bool mergeQuantitationResults(VectorString cdbFilenames, VectorString cacheFilenames, MERGE_QUANT_RESULTS_FLAGS flags, ms_quant_method originalMethod) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_mergeQuantitationResults__SWIG_0(swigCPtr, VectorString.getCPtr(cdbFilenames), VectorString.getCPtr(cacheFilenames), (int)flags, ms_quant_method.getCPtr(originalMethod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool mergeQuantitationResults(VectorString cdbFilenames, VectorString cacheFilenames, MERGE_QUANT_RESULTS_FLAGS flags) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_mergeQuantitationResults__SWIG_1(swigCPtr, VectorString.getCPtr(cdbFilenames), VectorString.getCPtr(cacheFilenames), (int)flags);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// XML form of the merge; the three overloads drop originalMethod first and then xmlSchemaPath.
  /// </summary>
  public bool mergeQuantitationResults(VectorString xmlFilenames, MERGE_QUANT_RESULTS_FLAGS flags, string xmlSchemaPath, ms_quant_method originalMethod) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_mergeQuantitationResults__SWIG_2(swigCPtr, VectorString.getCPtr(xmlFilenames), (int)flags, xmlSchemaPath, ms_quant_method.getCPtr(originalMethod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool mergeQuantitationResults(VectorString xmlFilenames, MERGE_QUANT_RESULTS_FLAGS flags, string xmlSchemaPath) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_mergeQuantitationResults__SWIG_3(swigCPtr, VectorString.getCPtr(xmlFilenames), (int)flags, xmlSchemaPath);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool mergeQuantitationResults(VectorString xmlFilenames, MERGE_QUANT_RESULTS_FLAGS flags) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_mergeQuantitationResults__SWIG_4(swigCPtr, VectorString.getCPtr(xmlFilenames), (int)flags);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Static, so no engine instance is needed; four int counters read from the named cdb file come
  /// back through out parameters.
  /// </summary>
  public static bool readResultCounters(string cdbFile, out int OUTPUT, out int arg2, out int arg3, out int arg4) {
    bool ret = msparserPINVOKE.ms_ms1quantitation_readResultCounters(cdbFile, out OUTPUT, out arg2, out arg3, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Bit flags that can be OR-ed together; the four basic values are 1, 2, 4 and 8.
  /// </summary>
  public enum MERGE_QUANT_RESULTS_FLAGS {
    MERGE_QUANT_QUERY_NUMBERS_ARE_FROM_MERGED_RESULTS = 1 << 0,
    MERGE_QUANT_MERGE_COMPONENTS_INTO_QUANT_MATCH = 1 << 1,
    MERGE_QUANT_USE_COMPONENT_FILE_INDEX_TO_FIND_XIC = 1 << 2,
    MERGE_QUANT_APPLY_THRESHOLDS_AFTER_MERGE = 1 << 3,
    /// <summary>
    /// The precursor default is only the apply-thresholds bit, value 8.
    /// </summary>
    MERGE_QUANT_DEFAULT_PRECURSOR_METHOD = MERGE_QUANT_APPLY_THRESHOLDS_AFTER_MERGE,
    /// <summary>
    /// The replicate default ORs the bits 4, 2 and 1, giving 7, and leaves out the thresholds bit.
    /// </summary>
    MERGE_QUANT_DEFAULT_REPLICATE_METHOD = MERGE_QUANT_USE_COMPONENT_FILE_INDEX_TO_FIND_XIC | MERGE_QUANT_MERGE_COMPONENTS_INTO_QUANT_MATCH | MERGE_QUANT_QUERY_NUMBERS_ARE_FROM_MERGED_RESULTS
  }

  public enum MS1QUANT_BUGFIX_NUM {
      BUGFIX_12409 = 12409
  }
}

}

/*
 * Wraps a native protein-hit object in a managed class. Each public query or setter forwards to a
 * native function in msparserPINVOKE, passing the held handle as its first argument. The wrapper
 * holds a native pointer and an ownership flag. Objects built by the public constructors own their
 * native object and delete it on Dispose or finalization, while wrappers built with cMemoryOwn
 * false, as getComponent does, only borrow it. After native calls that can raise errors, an
 * exception recorded by the native layer is retrieved and rethrown, and overloads with fewer
 * arguments call separate native entry points that supply the omitted values.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

/// <summary>
/// Owned native memory is freed only by Dispose or the finalizer, so calling Dispose releases it at
/// a known point instead of whenever the garbage collector runs.
/// </summary>
public class ms_protein : IDisposable {
  /// <summary>
  /// Pairs the native pointer with this wrapper, so the wrapper stays reachable until a P/Invoke
  /// call using it returns. Dispose resets it to a zero handle, and any later method call then
  /// hands a null pointer to the native side.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True only while this wrapper must delete the native object. Dispose and swigRelease clear it,
  /// and it is protected so a derived Dispose override can read it.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Shared by the public constructors, which pass true, and by getComponent, which passes false so
  /// the wrapper borrows a pointer that belongs to another native object.
  /// </summary>
  internal ms_protein(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Maps a null wrapper to a zero handle, so callers such as copyFrom, isASimilarProtein,
  /// setSimilarProtein and addOnePeptide can accept null and pass a null pointer to native code.
  /// </summary>
  internal static HandleRef getCPtr(ms_protein obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller and leaves obj unusable. A null obj gives a
  /// zero handle rather than an exception.
  /// </summary>
  internal static HandleRef swigRelease(ms_protein obj) {
    if (obj != null) {
      // A borrowed wrapper has nothing to hand over, so releasing it is refused instead of letting
      // two owners delete the same object.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // Clearing the flag before Dispose makes Dispose skip delete_ms_protein and only zero the
      // handle, so the native object survives for its new owner.
      obj.swigCMemOwn = false;
      obj.Dispose();
      // Returns the handle captured before Dispose replaced swigCPtr with a zero handle.
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Runs only when Dispose was never called, because Dispose suppresses finalization; an owned
  /// native object is then deleted on the finalizer thread.
  /// </summary>
  ~ms_protein() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // The native object is already released at this point, so the finalizer would only repeat a
    // no-op.
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The disposing flag is not consulted, so explicit disposal and finalization do the same work. A
  /// second call sees the zero handle and does nothing, which makes repeated Dispose harmless.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    // Serializes disposal, so two threads disposing the same wrapper cannot both reach
    // delete_ms_protein.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Cleared before the delete call, so even a re-entrant path into Dispose cannot delete
          // the object twice.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_protein(swigCPtr);
        }
        // Zeroed for borrowed wrappers as well, so no disposed wrapper keeps pointing at memory it
        // does not control.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// The native object is created and wrapped as owned before the body runs. If the native side
  /// recorded an error, the constructor throws after the wrapper already holds the pointer.
  /// </summary>
  public ms_protein(double score, string accession, bool updateScoreFromPepScores, int proteinSummaryHit) : this(msparserPINVOKE.new_ms_protein__SWIG_0(score, accession, updateScoreFromPepScores, proteinSummaryHit), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same as the four-argument form, but it calls an entry point without proteinSummaryHit, so that
  /// value is chosen natively.
  /// </summary>
  public ms_protein(double score, string accession, bool updateScoreFromPepScores) : this(msparserPINVOKE.new_ms_protein__SWIG_1(score, accession, updateScoreFromPepScores), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies src into a new owned native object. A null src becomes a zero pointer through getCPtr.
  /// </summary>
  public ms_protein(ms_protein src) : this(msparserPINVOKE.new_ms_protein__SWIG_2(getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies src's native state into this object in place. Unlike the copy constructor, no
  /// pending-exception check follows the call.
  /// </summary>
  public void copyFrom(ms_protein src) {
    msparserPINVOKE.ms_protein_copyFrom(swigCPtr, ms_protein.getCPtr(src));
  }

  /// <summary>
  /// Each call wraps the returned native value with ownership true, so every returned wrapper frees
  /// its own native int64 when disposed.
  /// </summary>
  public SWIGTYPE_p_int64_t getProteinId() {
    SWIGTYPE_p_int64_t ret = new SWIGTYPE_p_int64_t(msparserPINVOKE.ms_protein_getProteinId(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Passes only the handle of proteinId; the wrapper passed in keeps its own ownership.
  /// </summary>
  public void setProteinId(SWIGTYPE_p_int64_t proteinId) {
    msparserPINVOKE.ms_protein_setProteinId(swigCPtr, SWIGTYPE_p_int64_t.getCPtr(proteinId));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getAccession() {
    string ret = msparserPINVOKE.ms_protein_getAccession(swigCPtr);
    return ret;
  }

  public int getDB() {
    int ret = msparserPINVOKE.ms_protein_getDB(swigCPtr);
    return ret;
  }

  public void setDB(int dbIdx) {
    msparserPINVOKE.ms_protein_setDB(swigCPtr, dbIdx);
  }

  public double getScore() {
    double ret = msparserPINVOKE.ms_protein_getScore(swigCPtr);
    return ret;
  }

  public double getNonMudpitScore() {
    double ret = msparserPINVOKE.ms_protein_getNonMudpitScore(swigCPtr);
    return ret;
  }

  public double getScoreWithET() {
    double ret = msparserPINVOKE.ms_protein_getScoreWithET(swigCPtr);
    return ret;
  }

  public int getNumPeptides() {
    int ret = msparserPINVOKE.ms_protein_getNumPeptides(swigCPtr);
    return ret;
  }

  /// <summary>
  /// aboveThreshold is forwarded unchanged; the parameterless overload below uses a separate entry
  /// point that decides the value natively.
  /// </summary>
  public int getNumDisplayPeptides(bool aboveThreshold) {
    int ret = msparserPINVOKE.ms_protein_getNumDisplayPeptides__SWIG_0(swigCPtr, aboveThreshold);
    return ret;
  }

  public int getNumDisplayPeptides() {
    int ret = msparserPINVOKE.ms_protein_getNumDisplayPeptides__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Members take the implicit values 0 to 4 in declared order, and the native side exchanges them
  /// as plain ints.
  /// </summary>
  public enum GROUP {
    GROUP_UNKNOWN,
    GROUP_NO,
    GROUP_SUBSET,
    GROUP_COMPLETE,
    GROUP_FAMILY
  }

  /// <summary>
  /// The native int is cast directly, so an int outside 0 to 4 gives an unnamed enum value instead
  /// of an exception.
  /// </summary>
  public ms_protein.GROUP getGrouping() {
    ms_protein.GROUP ret = (ms_protein.GROUP)msparserPINVOKE.ms_protein_getGrouping(swigCPtr);
    return ret;
  }

  public void setGrouping(ms_protein.GROUP g) {
    msparserPINVOKE.ms_protein_setGrouping(swigCPtr, (int)g);
  }

  /// <summary>
  /// Both vectors are passed by handle, so the native side works on the caller's native vectors
  /// directly.
  /// </summary>
  public string getForCache(SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t supersetProteinsUnsorted, SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t components) {
    string ret = msparserPINVOKE.ms_protein_getForCache(swigCPtr, SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t.getCPtr(supersetProteinsUnsorted), SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t.getCPtr(components));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The bool result comes straight from native code, and a recorded native error is rethrown
  /// instead of returned.
  /// </summary>
  public bool setFromCache(string str, SWIGTYPE_p_msparser_internal__ms_mascotresultsbase results, SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t supersetProteinsUnsorted, SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t components, string cdbFeatures) {
    bool ret = msparserPINVOKE.ms_protein_setFromCache(swigCPtr, str, SWIGTYPE_p_msparser_internal__ms_mascotresultsbase.getCPtr(results), SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t.getCPtr(supersetProteinsUnsorted), SWIGTYPE_p_std__vectorT_std__pairT_int_std__string_t_t.getCPtr(components), cdbFeatures);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns a new wrapper with ownership true; the overload below instead fills two vectors the
  /// caller supplies.
  /// </summary>
  public SWIGTYPE_p_std__vectorT_std__pairT_int_int_t_t getIgnoredQPs() {
    SWIGTYPE_p_std__vectorT_std__pairT_int_int_t_t ret = new SWIGTYPE_p_std__vectorT_std__pairT_int_int_t_t(msparserPINVOKE.ms_protein_getIgnoredQPs__SWIG_0(swigCPtr), true);
    return ret;
  }

  public bool isIgnoredQP(int q, int p) {
    bool ret = msparserPINVOKE.ms_protein_isIgnoredQP(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// Writes into the caller's q and p vectors through their handles, so the results appear in those
  /// objects rather than in a return value.
  /// </summary>
  public void getIgnoredQPs(vectori q, vectori p) {
    msparserPINVOKE.ms_protein_getIgnoredQPs__SWIG_1(swigCPtr, vectori.getCPtr(q), vectori.getCPtr(p));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getPeptideQuery(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideQuery(swigCPtr, pepNumber);
    return ret;
  }

  public int getPeptideP(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideP(swigCPtr, pepNumber);
    return ret;
  }

  /// <summary>
  /// Takes a (q, p) pair, whereas most peptide accessors below take pepNumber.
  /// </summary>
  public int getPepNumber(int q, int p) {
    int ret = msparserPINVOKE.ms_protein_getPepNumber(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The PSM value is passed as its underlying int; the overload without it uses a separate native
  /// entry point.
  /// </summary>
  public int getPeptideFrame(int pepNumber, ms_peptide.PSM psmComponent) {
    int ret = msparserPINVOKE.ms_protein_getPeptideFrame__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public int getPeptideFrame(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideFrame__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  public int getPeptideStart(int pepNumber, ms_peptide.PSM psmComponent) {
    int ret = msparserPINVOKE.ms_protein_getPeptideStart__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public int getPeptideStart(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideStart__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  public int getPeptideEnd(int pepNumber, ms_peptide.PSM psmComponent) {
    int ret = msparserPINVOKE.ms_protein_getPeptideEnd__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public int getPeptideEnd(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideEnd__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  public int getPeptideMultiplicity(int pepNumber, ms_peptide.PSM psmComponent) {
    int ret = msparserPINVOKE.ms_protein_getPeptideMultiplicity__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public int getPeptideMultiplicity(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideMultiplicity__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  /// <summary>
  /// Members take the implicit values 0 to 4 in declared order, matching the ints returned by the
  /// native call.
  /// </summary>
  public enum DUPLICATE {
    DUPE_NotDuplicate,
    DUPE_Duplicate,
    DUPE_DuplicateSameQuery,
    DUPE_HighestScoringDuplicate,
    DUPE_Ignored
  }

  /// <summary>
  /// As with GROUP, the native int is cast without a range check.
  /// </summary>
  public ms_protein.DUPLICATE getPeptideDuplicate(int pepNumber, bool allowErrTolDuplicate) {
    ms_protein.DUPLICATE ret = (ms_protein.DUPLICATE)msparserPINVOKE.ms_protein_getPeptideDuplicate__SWIG_0(swigCPtr, pepNumber, allowErrTolDuplicate);
    return ret;
  }

  public ms_protein.DUPLICATE getPeptideDuplicate(int pepNumber) {
    ms_protein.DUPLICATE ret = (ms_protein.DUPLICATE)msparserPINVOKE.ms_protein_getPeptideDuplicate__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  public double getPeptideIonsScore(int pepNumber) {
    double ret = msparserPINVOKE.ms_protein_getPeptideIonsScore(swigCPtr, pepNumber);
    return ret;
  }

  public bool getPeptideIsBold(int pepNumber) {
    bool ret = msparserPINVOKE.ms_protein_getPeptideIsBold(swigCPtr, pepNumber);
    return ret;
  }

  /// <summary>
  /// Takes no value argument, so this wrapper offers a way to set the flag but none to clear it.
  /// </summary>
  public void setPeptideIsBold(int pepNumber) {
    msparserPINVOKE.ms_protein_setPeptideIsBold(swigCPtr, pepNumber);
  }

  public bool getPeptideShowCheckbox(int pepNumber) {
    bool ret = msparserPINVOKE.ms_protein_getPeptideShowCheckbox(swigCPtr, pepNumber);
    return ret;
  }

  /// <summary>
  /// Like setPeptideIsBold, it only sets and takes no value.
  /// </summary>
  public void setPeptideShowCheckbox(int pepNumber) {
    msparserPINVOKE.ms_protein_setPeptideShowCheckbox(swigCPtr, pepNumber);
  }

  public int getPeptideComponentID(int pepNumber) {
    int ret = msparserPINVOKE.ms_protein_getPeptideComponentID(swigCPtr, pepNumber);
    return ret;
  }

  public char getPeptideResidueBefore(int pepNumber, ms_peptide.PSM psmComponent) {
    char ret = msparserPINVOKE.ms_protein_getPeptideResidueBefore__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public char getPeptideResidueBefore(int pepNumber) {
    char ret = msparserPINVOKE.ms_protein_getPeptideResidueBefore__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  public char getPeptideResidueAfter(int pepNumber, ms_peptide.PSM psmComponent) {
    char ret = msparserPINVOKE.ms_protein_getPeptideResidueAfter__SWIG_0(swigCPtr, pepNumber, (int)psmComponent);
    return ret;
  }

  public char getPeptideResidueAfter(int pepNumber) {
    char ret = msparserPINVOKE.ms_protein_getPeptideResidueAfter__SWIG_1(swigCPtr, pepNumber);
    return ret;
  }

  /// <summary>
  /// prot and results are passed by handle, and either may be null, which becomes a zero pointer.
  /// </summary>
  public bool isASimilarProtein(ms_protein prot, ms_mascotresults results, bool groupByQueryNumber) {
    bool ret = msparserPINVOKE.ms_protein_isASimilarProtein__SWIG_0(swigCPtr, ms_protein.getCPtr(prot), ms_mascotresults.getCPtr(results), groupByQueryNumber);
    return ret;
  }

  public bool isASimilarProtein(ms_protein prot, ms_mascotresults results) {
    bool ret = msparserPINVOKE.ms_protein_isASimilarProtein__SWIG_1(swigCPtr, ms_protein.getCPtr(prot), ms_mascotresults.getCPtr(results));
    return ret;
  }

  public string getSimilarProteinName() {
    string ret = msparserPINVOKE.ms_protein_getSimilarProteinName(swigCPtr);
    return ret;
  }

  public int getSimilarProteinDB() {
    int ret = msparserPINVOKE.ms_protein_getSimilarProteinDB(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A recorded native error is rethrown instead of returning the bool.
  /// </summary>
  public bool isSimilarProtein(string acc, int dbIdx) {
    bool ret = msparserPINVOKE.ms_protein_isSimilarProtein(swigCPtr, acc, dbIdx);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Fills the caller's accessions and dbIdxs vectors through their handles and returns the native
  /// int.
  /// </summary>
  public int getSimilarProteins(VectorString accessions, vectori dbIdxs) {
    int ret = msparserPINVOKE.ms_protein_getSimilarProteins(swigCPtr, VectorString.getCPtr(accessions), vectori.getCPtr(dbIdxs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Passes only prot's handle; this wrapper's ownership and prot's are left unchanged.
  /// </summary>
  public void setSimilarProtein(ms_protein prot) {
    msparserPINVOKE.ms_protein_setSimilarProtein(swigCPtr, ms_protein.getCPtr(prot));
  }

  /// <summary>
  /// component may be null, which becomes a zero pointer through getCPtr. searchPhase is sent as
  /// its underlying int, and proteinMatchData is passed by handle.
  /// </summary>
  public void addOnePeptide(ms_mascotresults results, int q, int p, SWIGTYPE_p_msparser_internal__ms_protein_match_data proteinMatchData, double correctedScore, double uncorrectedScore, ms_protein component, ms_peptide.SEARCH_PHASE searchPhase, bool isIgnored) {
    msparserPINVOKE.ms_protein_addOnePeptide(swigCPtr, ms_mascotresults.getCPtr(results), q, p, SWIGTYPE_p_msparser_internal__ms_protein_match_data.getCPtr(proteinMatchData), correctedScore, uncorrectedScore, ms_protein.getCPtr(component), (int)searchPhase, isIgnored);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getCoverage() {
    int ret = msparserPINVOKE.ms_protein_getCoverage(swigCPtr);
    return ret;
  }

  public bool anyMatchToQuery(int query) {
    bool ret = msparserPINVOKE.ms_protein_anyMatchToQuery(swigCPtr, query);
    return ret;
  }

  public bool anyMatchToQueryAndP(int query, int P) {
    bool ret = msparserPINVOKE.ms_protein_anyMatchToQueryAndP(swigCPtr, query, P);
    return ret;
  }

  /// <summary>
  /// numDecimalPlaces is forwarded as given; the overload below calls an entry point that chooses
  /// it natively.
  /// </summary>
  public string getUnmatchedMasses(ms_mascotresfilebase resfile, int numDecimalPlaces) {
    string ret = msparserPINVOKE.ms_protein_getUnmatchedMasses__SWIG_0(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), numDecimalPlaces);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getUnmatchedMasses(ms_mascotresfilebase resfile) {
    string ret = msparserPINVOKE.ms_protein_getUnmatchedMasses__SWIG_1(swigCPtr, ms_mascotresfilebase.getCPtr(resfile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Each member uses a separate bit (1, 16, 256, 4096), so members can be OR-ed together. For
  /// example, MASS_SELECT_MATCH combined with MASS_SELECT_NON_MATCH gives 4112.
  /// </summary>
  public enum MASS_FLAGS {
    MASS_NON_SELECT_NON_MATCH = 1,
    MASS_SELECT_NON_MATCH = 16,
    MASS_NON_SELECT_MATCH = 256,
    MASS_SELECT_MATCH = 4096
  }

  /// <summary>
  /// flags is a uint, not MASS_FLAGS, so callers cast a combined value, such as
  /// (uint)(MASS_SELECT_MATCH | MASS_NON_SELECT_MATCH), which is 4352.
  /// </summary>
  public string getMasses(ms_mascotresfilebase resfile, ms_proteinsummary summary, uint flags, int numDecimalPlaces) {
    string ret = msparserPINVOKE.ms_protein_getMasses__SWIG_0(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), ms_proteinsummary.getCPtr(summary), flags, numDecimalPlaces);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getMasses(ms_mascotresfilebase resfile, ms_proteinsummary summary, uint flags) {
    string ret = msparserPINVOKE.ms_protein_getMasses__SWIG_1(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), ms_proteinsummary.getCPtr(summary), flags);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Neither flags nor decimal places are passed here; this entry point chooses both natively.
  /// </summary>
  public string getMasses(ms_mascotresfilebase resfile, ms_proteinsummary summary) {
    string ret = msparserPINVOKE.ms_protein_getMasses__SWIG_2(swigCPtr, ms_mascotresfilebase.getCPtr(resfile), ms_proteinsummary.getCPtr(summary));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getFrame() {
    int ret = msparserPINVOKE.ms_protein_getFrame(swigCPtr);
    return ret;
  }

  public bool anyBoldRedPeptides(ms_mascotresults results) {
    bool ret = msparserPINVOKE.ms_protein_anyBoldRedPeptides(swigCPtr, ms_mascotresults.getCPtr(results));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isUnigene() {
    bool ret = msparserPINVOKE.ms_protein_isUnigene(swigCPtr);
    return ret;
  }

  public void setIsUnigeneEntry() {
    msparserPINVOKE.ms_protein_setIsUnigeneEntry(swigCPtr);
  }

  public bool isPMFMixture() {
    bool ret = msparserPINVOKE.ms_protein_isPMFMixture(swigCPtr);
    return ret;
  }

  public void setIsPMFMixture() {
    msparserPINVOKE.ms_protein_setIsPMFMixture(swigCPtr);
  }

  public bool isUpdateScoreFromPepScores() {
    bool ret = msparserPINVOKE.ms_protein_isUpdateScoreFromPepScores(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The five sortPeptides overloads drop trailing arguments one at a time, each calling its own
  /// native entry point, and all rethrow recorded native errors.
  /// </summary>
  public void sortPeptides(ms_mascotresults results, bool keepAlive, int keepAlivePercent, string keepAliveAccession, int keepAliveCount) {
    msparserPINVOKE.ms_protein_sortPeptides__SWIG_0(swigCPtr, ms_mascotresults.getCPtr(results), keepAlive, keepAlivePercent, keepAliveAccession, keepAliveCount);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void sortPeptides(ms_mascotresults results, bool keepAlive, int keepAlivePercent, string keepAliveAccession) {
    msparserPINVOKE.ms_protein_sortPeptides__SWIG_1(swigCPtr, ms_mascotresults.getCPtr(results), keepAlive, keepAlivePercent, keepAliveAccession);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void sortPeptides(ms_mascotresults results, bool keepAlive, int keepAlivePercent) {
    msparserPINVOKE.ms_protein_sortPeptides__SWIG_2(swigCPtr, ms_mascotresults.getCPtr(results), keepAlive, keepAlivePercent);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void sortPeptides(ms_mascotresults results, bool keepAlive) {
    msparserPINVOKE.ms_protein_sortPeptides__SWIG_3(swigCPtr, ms_mascotresults.getCPtr(results), keepAlive);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void sortPeptides(ms_mascotresults results) {
    msparserPINVOKE.ms_protein_sortPeptides__SWIG_4(swigCPtr, ms_mascotresults.getCPtr(results));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getNumComponents() {
    int ret = msparserPINVOKE.ms_protein_getNumComponents(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A zero pointer becomes null. Any other pointer is wrapped as borrowed, so disposing the result
  /// never deletes the native component.
  /// </summary>
  public ms_protein getComponent(int componentNumber) {
    IntPtr cPtr = msparserPINVOKE.ms_protein_getComponent(swigCPtr, componentNumber);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public int getProteinSummaryHit() {
    int ret = msparserPINVOKE.ms_protein_getProteinSummaryHit(swigCPtr);
    return ret;
  }

  public double getRMSDeltas(ms_mascotresults results) {
    double ret = msparserPINVOKE.ms_protein_getRMSDeltas(swigCPtr, ms_mascotresults.getCPtr(results));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getHitNumber() {
    int ret = msparserPINVOKE.ms_protein_getHitNumber(swigCPtr);
    return ret;
  }

  public void setHitNumber(int hit) {
    msparserPINVOKE.ms_protein_setHitNumber(swigCPtr, hit);
  }

  public int getMemberNumber() {
    int ret = msparserPINVOKE.ms_protein_getMemberNumber(swigCPtr);
    return ret;
  }

  public int getLongestPeptideLen() {
    int ret = msparserPINVOKE.ms_protein_getLongestPeptideLen(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Separate bits 1 to 16 can be combined. For example, DPF_SEQUENCE | DPF_MODS is 5, and that int
  /// is what the native call receives even though 5 names no single member.
  /// </summary>
  public enum DISTINCT_PEPTIDE_FLAGS {
    DPF_SEQUENCE = 1,
    DPF_CHARGE = 2,
    DPF_MODS = 4,
    DPF_UNIQUE = 8,
    DPF_NODUPSAMEQUERY = 16
  }

  /// <summary>
  /// flags is cast to int, so a combination of members reaches native code as the OR of their bits.
  /// </summary>
  public int getNumDistinctPeptides(bool aboveThreshold, ms_protein.DISTINCT_PEPTIDE_FLAGS flags) {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptides__SWIG_0(swigCPtr, aboveThreshold, (int)flags);
    return ret;
  }

  public int getNumDistinctPeptides(bool aboveThreshold) {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptides__SWIG_1(swigCPtr, aboveThreshold);
    return ret;
  }

  public int getNumDistinctPeptides() {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptides__SWIG_2(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Same overload pattern as getNumDistinctPeptides, with distinctIndex passed first.
  /// </summary>
  public int getNumDistinctPeptideRepeats(int distinctIndex, bool aboveThreshold, ms_protein.DISTINCT_PEPTIDE_FLAGS flags) {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptideRepeats__SWIG_0(swigCPtr, distinctIndex, aboveThreshold, (int)flags);
    return ret;
  }

  public int getNumDistinctPeptideRepeats(int distinctIndex, bool aboveThreshold) {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptideRepeats__SWIG_1(swigCPtr, distinctIndex, aboveThreshold);
    return ret;
  }

  public int getNumDistinctPeptideRepeats(int distinctIndex) {
    int ret = msparserPINVOKE.ms_protein_getNumDistinctPeptideRepeats__SWIG_2(swigCPtr, distinctIndex);
    return ret;
  }

  /// <summary>
  /// Each call builds a new ms_peptide wrapper with ownership true around the pointer returned by
  /// native code.
  /// </summary>
  public ms_peptide getDistinctPeptide(int distinctIndex, int repeatIndex, bool aboveThreshold, ms_protein.DISTINCT_PEPTIDE_FLAGS flags) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_protein_getDistinctPeptide__SWIG_0(swigCPtr, distinctIndex, repeatIndex, aboveThreshold, (int)flags), true);
    return ret;
  }

  public ms_peptide getDistinctPeptide(int distinctIndex, int repeatIndex, bool aboveThreshold) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_protein_getDistinctPeptide__SWIG_1(swigCPtr, distinctIndex, repeatIndex, aboveThreshold), true);
    return ret;
  }

  public ms_peptide getDistinctPeptide(int distinctIndex, int repeatIndex) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_protein_getDistinctPeptide__SWIG_2(swigCPtr, distinctIndex, repeatIndex), true);
    return ret;
  }

  /// <summary>
  /// Only distinctIndex is passed; the other values are chosen by this native entry point.
  /// </summary>
  public ms_peptide getDistinctPeptide(int distinctIndex) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_protein_getDistinctPeptide__SWIG_3(swigCPtr, distinctIndex), true);
    return ret;
  }

  public int getLongestSigPeptideLen() {
    int ret = msparserPINVOKE.ms_protein_getLongestSigPeptideLen(swigCPtr);
    return ret;
  }

  public int getNumObservedForEmPAI() {
    int ret = msparserPINVOKE.ms_protein_getNumObservedForEmPAI(swigCPtr);
    return ret;
  }

  public string getAccessionStr() {
    string ret = msparserPINVOKE.ms_protein_getAccessionStr(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike getProteinId, the result is wrapped with ownership false, so disposing it does not free
  /// the native vector.
  /// </summary>
  public SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t getSupersetProteinIds() {
    SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t ret = new SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t(msparserPINVOKE.ms_protein_getSupersetProteinIds(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Also wrapped with ownership false, like getSupersetProteinIds.
  /// </summary>
  public SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t getComponentProteinIds() {
    SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t ret = new SWIGTYPE_p_std__vectorT_std__pairT_int_int64_t_t_t(msparserPINVOKE.ms_protein_getComponentProteinIds(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Returns the string built by native code.
  /// </summary>
  public string stringify() {
    string ret = msparserPINVOKE.ms_protein_stringify(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native peptide-summary object in a managed class derived from ms_mascotresults and
 * forwards every call through msparserPINVOKE. Public constructors build a new native summary from
 * a results file and own it. The internal constructor wraps an existing pointer with an explicit
 * ownership flag. The wrapper keeps the exact-type handle in swigCPtr while the base class
 * receives an upcast pointer. Most methods pass swigCPtr plus marshalled arguments to one native
 * entry point, wrap any returned pointer, and some then check SWIGPendingException to rethrow a
 * recorded native error; Dispose, under a lock, deletes the native object only when this wrapper
 * owns it.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// The native summary is reached through two pointers: the upcast one given to the base class and
/// the exact-type one in swigCPtr. Every instance method declared here passes swigCPtr to
/// msparserPINVOKE.
/// </summary>
public class ms_peptidesummary : ms_mascotresults {
  /// <summary>
  /// Native handle of this exact type. HandleRef keeps this wrapper reachable until a native call
  /// that uses it returns, so the garbage collector cannot reclaim it mid-call. Dispose resets it
  /// to a zero handle, after which instance methods would pass a zero pointer.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base constructor receives the pointer converted by ms_peptidesummary_SWIGUpcast, while the
  /// unconverted cPtr is kept here for this class's own calls. cMemoryOwn goes to the base
  /// constructor, and Dispose later reads swigCMemOwn to decide whether to delete the native
  /// object.
  /// </summary>
  internal ms_peptidesummary(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_peptidesummary_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Lets other wrappers pass this object into native calls. A null argument yields a zero handle
  /// instead of a NullReferenceException, so the native side receives a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(ms_peptidesummary obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object over to the caller. The handle is saved, swigCMemOwn is cleared so the
  /// following Dispose does not delete the object, and the saved handle is returned. A wrapper that
  /// does not own its object throws ApplicationException, and a null argument returns a zero
  /// handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_peptidesummary obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // This must come before Dispose. If the flag were still set, Dispose would delete the native
      // object, and the returned handle would point at freed memory.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Runs under lock(this) so two threads disposing at once cannot both delete the native object.
  /// The native delete happens only when the handle is non-zero and owned. The handle is then
  /// zeroed, so a second Dispose skips straight to base.Dispose. Example: after swigRelease,
  /// swigCMemOwn is false, so this only zeroes swigCPtr.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete call so that no later path sees an owned flag on
          // a deleted object.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_peptidesummary(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Called whether or not a native delete took place, so the base class can always release its
      // own state.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Computes the cache file name for a results file and settings, without building a summary
  /// object. This overload takes all nine arguments. Each overload below drops one more trailing
  /// argument and calls its own numbered native entry point. The overload taking
  /// ms_mascotresults_params replaces the positional settings with one object.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit, uint flags2) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_0(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit, flags2);
    // Native errors are recorded instead of being thrown across the native boundary. This check
    // rethrows the recorded exception in managed code before the result is returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Eight arguments: flags2 is not passed.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_1(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Seven arguments: singleHit and flags2 are not passed.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_2(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Six arguments: the call ends at ignoreIonsScoreBelow.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, double ignoreIonsScoreBelow) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_3(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile, ignoreIonsScoreBelow);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Five arguments: the call ends at unigeneIndexFile.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_4(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Four arguments: the call ends at maxHitsToReport.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_5(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Three arguments: only the results file, flags and minProbability are passed.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags, double minProbability) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_6(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Two arguments: only the results file and flags are passed.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, uint flags) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_7(ms_mascotresfilebase.getCPtr(resfile), flags);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes the settings bundled in a ms_mascotresults_params object, whose native handle is passed
  /// instead of loose values.
  /// </summary>
  public static string getCacheFilename(ms_mascotresfilebase resfile, ms_mascotresults_params parameters) {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFilename__SWIG_8(ms_mascotresfilebase.getCPtr(resfile), ms_mascotresults_params.getCPtr(parameters));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Creates and owns a new native summary for resfile. The native constructor runs inside the
  /// this(...) call, and the wrapper is built with ownership true. Only afterwards does the body
  /// run the pending-exception check, so a recorded native error is rethrown from the constructor.
  /// The eight shorter positional overloads follow the same path with fewer trailing arguments.
  /// </summary>
  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit, uint flags2) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_0(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit, flags2), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_1(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_2(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_3(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_4(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_5(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags, double minProbability) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_6(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary(ms_mascotresfilebase resfile, uint flags) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_7(ms_mascotresfilebase.getCPtr(resfile), flags), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Passes only the results file handle to the native constructor.
  /// </summary>
  public ms_peptidesummary(ms_mascotresfilebase resfile) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_8(ms_mascotresfilebase.getCPtr(resfile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Takes the settings from a ms_mascotresults_params object and follows the same create, own,
  /// then check order as the other constructors.
  /// </summary>
  public ms_peptidesummary(ms_mascotresfilebase resfile, ms_mascotresults_params parameters) : this(msparserPINVOKE.new_ms_peptidesummary__SWIG_9(ms_mascotresfilebase.getCPtr(resfile), ms_mascotresults_params.getCPtr(parameters)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns a new wrapper on each call, created with ownership false, around the results file
  /// pointer the native summary returns. The pointer is not tested for zero here.
  /// </summary>
  public ms_mascotresfilebase mascotresfile() {
    ms_mascotresfilebase ret = new ms_mascotresfilebase(msparserPINVOKE.ms_peptidesummary_mascotresfile(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Returns the native result directly. No pending-exception check follows, here or in the other
  /// methods that lack one.
  /// </summary>
  public override bool createSummary()
  {
    bool ret = msparserPINVOKE.ms_peptidesummary_createSummary(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Forwards to the native summary and returns its bool unchanged.
  /// </summary>
  public override bool anyEmPAI() {
    bool ret = msparserPINVOKE.ms_peptidesummary_anyEmPAI(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The three getProteinEmPAI overloads differ only in how many of accession, dbIdx and length
  /// they forward, each to its own numbered entry point.
  /// </summary>
  public override double getProteinEmPAI(string accession, int dbIdx, int length) {
    double ret = msparserPINVOKE.ms_peptidesummary_getProteinEmPAI__SWIG_0(swigCPtr, accession, dbIdx, length);
    return ret;
  }

  public override double getProteinEmPAI(string accession, int dbIdx) {
    double ret = msparserPINVOKE.ms_peptidesummary_getProteinEmPAI__SWIG_1(swigCPtr, accession, dbIdx);
    return ret;
  }

  public override double getProteinEmPAI(string accession) {
    double ret = msparserPINVOKE.ms_peptidesummary_getProteinEmPAI__SWIG_2(swigCPtr, accession);
    return ret;
  }

  /// <summary>
  /// A zero native pointer becomes null, so callers must test the result. Otherwise an ms_protein
  /// wrapper is created with ownership false.
  /// </summary>
  public override ms_protein getHit(int hit, int memberNumber) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getHit__SWIG_0(swigCPtr, hit, memberNumber);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Same null mapping and non-owning wrapper as the two-argument form, but memberNumber is not
  /// passed.
  /// </summary>
  public override ms_protein getHit(int hit) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getHit__SWIG_1(swigCPtr, hit);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Passes only the hit number to native code. No managed object is read or changed.
  /// </summary>
  public override void freeHit(int hit) {
    msparserPINVOKE.ms_peptidesummary_freeHit(swigCPtr, hit);
  }

  /// <summary>
  /// Unlike getHit, this wraps the returned pointer with ownership true and without a zero test, so
  /// a wrapper object is returned on every call.
  /// </summary>
  public override ms_peptide getPeptide(int q, int p)
  {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_peptidesummary_getPeptide(swigCPtr, q, p), true);
    return ret;
  }

  /// <summary>
  /// pep is passed by its native handle, a pointer-to-pointer type, so the native call can store a
  /// peptide address through it. The bool returned is the native result, checked for a pending
  /// exception first.
  /// </summary>
  public override bool getPeptide_1(int q, int p, SWIGTYPE_p_p_quasanix__ms_peptide pep) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getPeptide_1(swigCPtr, q, p, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(pep));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The decoy flag is forwarded as is, alongside the (q, p) pair.
  /// </summary>
  public override double getIonsScore(int q, int p, bool decoy) {
    double ret = msparserPINVOKE.ms_peptidesummary_getIonsScore(swigCPtr, q, p, decoy);
    return ret;
  }

  /// <summary>
  /// The rules enum is cast to int for marshalling. The two-argument overload below omits it.
  /// </summary>
  public override bool isPeptideUnique(int q, int p, ms_mascotresults.UNIQUE_PEP_RULES rules) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isPeptideUnique__SWIG_0(swigCPtr, q, p, (int)rules);
    return ret;
  }

  public override bool isPeptideUnique(int q, int p) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isPeptideUnique__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// Declared virtual rather than override, so it is introduced at this level of the hierarchy.
  /// prot and the set of (int, int) pairs go across as native handles, and the enum goes across as
  /// int.
  /// </summary>
  public virtual bool getHitAndFamilyMember(ms_protein prot, SWIGTYPE_p_std__setT_std__pairT_int_int_t_t hitAndFamily, ms_mascotresults.UNIQUE_PEP_RULES rules) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getHitAndFamilyMember(swigCPtr, ms_protein.getCPtr(prot), SWIGTYPE_p_std__setT_std__pairT_int_int_t_t.getCPtr(hitAndFamily), (int)rules);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// quotes is forwarded as a bool. The two-argument overload below leaves it out.
  /// </summary>
  public override string getProteinsWithThisPepMatch(int q, int p, bool quotes) {
    string ret = msparserPINVOKE.ms_peptidesummary_getProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, quotes);
    return ret;
  }

  public override string getProteinsWithThisPepMatch(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// Every vectori and VectorString argument is passed by native handle, so native code works on
  /// the caller's own containers. The returned VectorString is created with ownership true. The
  /// overload below adds a psmComponent vector.
  /// </summary>
  public override VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_peptidesummary_getAllProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db, vectori psmComponent) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_peptidesummary_getAllProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db), vectori.getCPtr(psmComponent)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns a vectori created with ownership true for the given (q, p) pair.
  /// </summary>
  public vectori getNumberOfAccessionDBTypes(int q, int p) {
    vectori ret = new vectori(msparserPINVOKE.ms_peptidesummary_getNumberOfAccessionDBTypes(swigCPtr, q, p), true);
    return ret;
  }

  /// <summary>
  /// The db, acc and dupe_status containers are passed by native handle together with hit, q and p.
  /// The int result is returned after the pending-exception check.
  /// </summary>
  public override int getAllFamilyMembersWithThisPepMatch(int hit, int q, int p, vectori db, VectorString acc, vectori dupe_status) {
    int ret = msparserPINVOKE.ms_peptidesummary_getAllFamilyMembersWithThisPepMatch(swigCPtr, hit, q, p, vectori.getCPtr(db), VectorString.getCPtr(acc), vectori.getCPtr(dupe_status));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// includeSamesets is forwarded as a bool. The three-argument overload omits it. Both return an
  /// owned vectori.
  /// </summary>
  public vectori getNumberOfFamilyAccessionDBTypes(int hit, int q, int p, bool includeSamesets) {
    vectori ret = new vectori(msparserPINVOKE.ms_peptidesummary_getNumberOfFamilyAccessionDBTypes__SWIG_0(swigCPtr, hit, q, p, includeSamesets), true);
    return ret;
  }

  public vectori getNumberOfFamilyAccessionDBTypes(int hit, int q, int p) {
    vectori ret = new vectori(msparserPINVOKE.ms_peptidesummary_getNumberOfFamilyAccessionDBTypes__SWIG_1(swigCPtr, hit, q, p), true);
    return ret;
  }

  /// <summary>
  /// This and the following error-tolerant-mod and tag accessors each forward (q, p) unchanged and
  /// return the native value as is.
  /// </summary>
  public override string getErrTolModString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getErrTolModString(swigCPtr, q, p);
    return ret;
  }

  public override string getLibraryModString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getLibraryModString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModMasterString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getErrTolModMasterString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModSlaveString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getErrTolModSlaveString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModPepString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getErrTolModPepString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModReqPepString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getErrTolModReqPepString(swigCPtr, q, p);
    return ret;
  }

  public override string getTagString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getTagString(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// getTagDeltaRangeStart and getTagDeltaRangeEnd return the two native ints separately, each from
  /// its own call.
  /// </summary>
  public override int getTagDeltaRangeStart(int q, int p) {
    int ret = msparserPINVOKE.ms_peptidesummary_getTagDeltaRangeStart(swigCPtr, q, p);
    return ret;
  }

  public override int getTagDeltaRangeEnd(int q, int p) {
    int ret = msparserPINVOKE.ms_peptidesummary_getTagDeltaRangeEnd(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// ms_peptide.PSM is cast to int for marshalling. The two-argument overload leaves the component
  /// out.
  /// </summary>
  public override string getTerminalResiduesString(int q, int p, ms_peptide.PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptidesummary_getTerminalResiduesString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
    return ret;
  }

  public override string getTerminalResiduesString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getTerminalResiduesString__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// Same pattern as getTerminalResiduesString: a PSM-aware form and a form without the component.
  /// </summary>
  public override string getComponentString(int q, int p, ms_peptide.PSM psmComponent) {
    string ret = msparserPINVOKE.ms_peptidesummary_getComponentString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
    return ret;
  }

  public override string getComponentString(int q, int p) {
    string ret = msparserPINVOKE.ms_peptidesummary_getComponentString__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// OneInXprobRnd is forwarded as a double, and the cutoff comes back as an int.
  /// </summary>
  public override int getProteinScoreCutoff(double OneInXprobRnd) {
    int ret = msparserPINVOKE.ms_peptidesummary_getProteinScoreCutoff(swigCPtr, OneInXprobRnd);
    return ret;
  }

  /// <summary>
  /// Returns the native int for (q, p) without any check.
  /// </summary>
  public int getSrcRank(int q, int p) {
    int ret = msparserPINVOKE.ms_peptidesummary_getSrcRank(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The native int is cast to ms_mascotresfile_dat.section without a range check, because a C#
  /// enum cast accepts any int value.
  /// </summary>
  public ms_mascotresfile_dat.section getSrcSection(int q, int p) {
    ms_mascotresfile_dat.section ret = (ms_mascotresfile_dat.section)msparserPINVOKE.ms_peptidesummary_getSrcSection(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The QL_FLAG value is cast to int before the call. See QL_FLAG below for the numeric values.
  /// </summary>
  public string getQueryList(ms_peptidesummary.QL_FLAG flag, bool outputListOfQueries) {
    string ret = msparserPINVOKE.ms_peptidesummary_getQueryList__SWIG_0(swigCPtr, (int)flag, outputListOfQueries);
    return ret;
  }

  public string getQueryList(ms_peptidesummary.QL_FLAG flag) {
    string ret = msparserPINVOKE.ms_peptidesummary_getQueryList__SWIG_1(swigCPtr, (int)flag);
    return ret;
  }

  /// <summary>
  /// Returns a vectori created with ownership true.
  /// </summary>
  public override vectori getPepsWithSameScore(int q, int p) {
    vectori ret = new vectori(msparserPINVOKE.ms_peptidesummary_getPepsWithSameScore(swigCPtr, q, p), true);
    return ret;
  }

  /// <summary>
  /// Both doubles are out parameters filled by the marshalling layer from the native call. Any
  /// recorded native error is rethrown after those values are assigned.
  /// </summary>
  public override bool getComponentIntensity(int q, int p, string componentName, out double OUTPUT, out double arg4) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getComponentIntensity(swigCPtr, q, p, componentName, out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// startHit, the search string and both enum flags, cast to int, go to native code. accessions
  /// and dbIndexes are passed by handle, so the native side works on the caller's containers. The
  /// int result is returned after the pending-exception check.
  /// </summary>
  public override int findProteins(int startHit, string str, int dbIdx, ms_mascotresults.FIND_FLAGS item, ms_mascotresults.FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
    int ret = msparserPINVOKE.ms_peptidesummary_findProteins(swigCPtr, startHit, str, dbIdx, (int)item, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same as findProteins, without the FIND_FLAGS item argument.
  /// </summary>
  public override int findProteinsByAccession(int startHit, string str, int dbIdx, ms_mascotresults.FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
    int ret = msparserPINVOKE.ms_peptidesummary_findProteinsByAccession(swigCPtr, startHit, str, dbIdx, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same pattern as findProteins, without dbIdx and without the item argument.
  /// </summary>
  public override int findProteinsByDescription(int startHit, string str, ms_mascotresults.FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
    int ret = msparserPINVOKE.ms_peptidesummary_findProteinsByDescription(swigCPtr, startHit, str, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// q and p here are containers passed by handle, not single indices as in the other methods.
  /// </summary>
  public override int findPeptides(int startHit, string str, ms_mascotresults.FIND_FLAGS item, ms_mascotresults.FIND_COMPARE_FLAGS compareFlags, vectori q, vectori p) {
    int ret = msparserPINVOKE.ms_peptidesummary_findPeptides(swigCPtr, startHit, str, (int)item, (int)compareFlags, vectori.getCPtr(q), vectori.getCPtr(p));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The native int is cast to QUANT_COMPONENT_STATUS. The two-argument overload omits method.
  /// </summary>
  public override ms_mascotresults.QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component, ms_quant_method method) {
    ms_mascotresults.QUANT_COMPONENT_STATUS ret = (ms_mascotresults.QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_peptidesummary_getQuantitationComponentForPeptide__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), ms_quant_method.getCPtr(method));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override ms_mascotresults.QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component) {
    ms_mascotresults.QUANT_COMPONENT_STATUS ret = (ms_mascotresults.QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_peptidesummary_getQuantitationComponentForPeptide__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// A zero pointer maps to null. Otherwise a wrapper created with ownership false is returned.
  /// </summary>
  public override ms_protein getProtein(string accession, int dbIdx) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getProtein__SWIG_0(swigCPtr, accession, dbIdx);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public override ms_protein getProtein(string accession) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getProtein__SWIG_1(swigCPtr, accession);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Same null mapping and ownership as getProtein, using the component lookup.
  /// </summary>
  public override ms_protein getComponentProtein(string accession, int dbIdx) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getComponentProtein__SWIG_0(swigCPtr, accession, dbIdx);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public override ms_protein getComponentProtein(string accession) {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getComponentProtein__SWIG_1(swigCPtr, accession);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The reserved arguments are passed by native handle. Each shorter overload drops one more
  /// trailing argument, down to the form with four containers.
  /// </summary>
  public override bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, ms_mascotresults.TREE_CLUSTER_METHOD tcm, SWIGTYPE_p_p_p_double reserved1, SWIGTYPE_p_unsigned_int reserved2) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getTreeClusterNodes__SWIG_0(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm, SWIGTYPE_p_p_p_double.getCPtr(reserved1), SWIGTYPE_p_unsigned_int.getCPtr(reserved2));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, ms_mascotresults.TREE_CLUSTER_METHOD tcm, SWIGTYPE_p_p_p_double reserved1) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getTreeClusterNodes__SWIG_1(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm, SWIGTYPE_p_p_p_double.getCPtr(reserved1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, ms_mascotresults.TREE_CLUSTER_METHOD tcm) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getTreeClusterNodes__SWIG_2(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance) {
    bool ret = msparserPINVOKE.ms_peptidesummary_getTreeClusterNodes__SWIG_3(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Static check made without a summary instance. It uses the same argument sequence as
  /// getCacheFilename and the constructors, each length mapped to its own numbered entry point.
  /// </summary>
  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit, uint flags2) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_0(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit, flags2);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary, string singleHit) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_1(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary, singleHit);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow, int minPepLenInPepSummary) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_2(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow, minPepLenInPepSummary);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile, double ignoreIonsScoreBelow) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_3(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile, ignoreIonsScoreBelow);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits, string unigeneIndexFile) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_4(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits, unigeneIndexFile);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHits) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_5(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHits);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags, double minProbability) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_6(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool willCreateCache(ms_mascotresfilebase resfile, uint flags) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_7(ms_mascotresfilebase.getCPtr(resfile), flags);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Passes only the results file handle.
  /// </summary>
  public static bool willCreateCache(ms_mascotresfilebase resfile) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_8(ms_mascotresfilebase.getCPtr(resfile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes the settings from a ms_mascotresults_params object.
  /// </summary>
  public static bool willCreateCache(ms_mascotresfilebase resfile, ms_mascotresults_params parameters) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_9(ms_mascotresfilebase.getCPtr(resfile), ms_mascotresults_params.getCPtr(parameters));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Works from a results file name and ms_mascotoptions instead of an opened results file. The
  /// three out values are assigned by the marshalling layer from the native call.
  /// </summary>
  public static bool willCreateCache(string resultsFileName, ms_mascotoptions opts, string unigeneIndexFile, string singleHit, string applicationName, out string OUTPUT, out string arg6, out uint arg7) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_10(resultsFileName, ms_mascotoptions.getCPtr(opts), unigeneIndexFile, singleHit, applicationName, out OUTPUT, out arg6, out arg7);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Combines a results file, a params object and options. The string and uint out values are
  /// assigned from the native call.
  /// </summary>
  public static bool willCreateCache(ms_mascotresfilebase resfile, ms_mascotresults_params parameters, ms_mascotoptions opts, out string OUTPUT, out uint arg4) {
    bool ret = msparserPINVOKE.ms_peptidesummary_willCreateCache__SWIG_11(ms_mascotresfilebase.getCPtr(resfile), ms_mascotresults_params.getCPtr(parameters), ms_mascotoptions.getCPtr(opts), out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Both objects go across as native handles. Any recorded native error is rethrown before the
  /// bool is returned.
  /// </summary>
  public  bool isPeptideModificationMatch(ms_quant_modgroup group, ms_peptide peptide) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isPeptideModificationMatch(swigCPtr, ms_quant_modgroup.getCPtr(group), ms_peptide.getCPtr(peptide));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public  bool isPeptideComponentMatch(ms_quant_component component, ms_peptide peptide) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isPeptideComponentMatch(swigCPtr, ms_quant_component.getCPtr(component), ms_peptide.getCPtr(peptide));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native bool. It can be tested before calling getQuantMethod.
  /// </summary>
  public bool hasQuantMethod() {
    bool ret = msparserPINVOKE.ms_peptidesummary_hasQuantMethod(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns null for a zero pointer. Otherwise it returns a wrapper created with ownership false.
  /// </summary>
  public ms_quant_method getQuantMethod() {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getQuantMethod(swigCPtr);
    ms_quant_method ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_method(cPtr, false);
    return ret;
  }

  public bool hasCrosslinkingMethod() {
    bool ret = msparserPINVOKE.ms_peptidesummary_hasCrosslinkingMethod(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Same null mapping and ownership as getQuantMethod.
  /// </summary>
  public ms_crosslinking_method getCrosslinkingMethod() {
    IntPtr cPtr = msparserPINVOKE.ms_peptidesummary_getCrosslinkingMethod(swigCPtr);
    ms_crosslinking_method ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_method(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Instance call that returns this summary's cache file name. It is separate from the static
  /// getCacheFilename, which computes a name from arguments.
  /// </summary>
  public string getCacheFileName() {
    string ret = msparserPINVOKE.ms_peptidesummary_getCacheFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// loadRelated is forwarded as a bool. The one-argument overload omits it.
  /// </summary>
  public override bool loadPepMatchesForProteinFromCache(ms_protein prot, bool loadRelated)
  {
    bool ret = msparserPINVOKE.ms_peptidesummary_loadPepMatchesForProteinFromCache__SWIG_0(swigCPtr, ms_protein.getCPtr(prot), loadRelated);
    return ret;
  }

  public override bool loadPepMatchesForProteinFromCache(ms_protein prot)
  {
    bool ret = msparserPINVOKE.ms_peptidesummary_loadPepMatchesForProteinFromCache__SWIG_1(swigCPtr, ms_protein.getCPtr(prot));
    return ret;
  }

  public override bool isValidQandP(int q, int p) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isValidQandP(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The file name is forwarded, and a recorded native error is rethrown before the bool is
  /// returned.
  /// </summary>
  public bool dumpCDB(string dumpFileName) {
    bool ret = msparserPINVOKE.ms_peptidesummary_dumpCDB(swigCPtr, dumpFileName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns nothing. Results reach the caller only through the four containers passed by handle.
  /// </summary>
  public  void getLibraryEntryId(int q, int p, vectori dbIdx, vectori offset, VectorString checksum, VectorString mods) {
    msparserPINVOKE.ms_peptidesummary_getLibraryEntryId(swigCPtr, q, p, vectori.getCPtr(dbIdx), vectori.getCPtr(offset), VectorString.getCPtr(checksum), VectorString.getCPtr(mods));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Static conversion that needs no summary object. No pending-exception check follows.
  /// </summary>
  public static double getMinProbabilityForSLScore(double score) {
    double ret = msparserPINVOKE.ms_peptidesummary_getMinProbabilityForSLScore(score);
    return ret;
  }

  public static double getSLThresholdFromMinProbability(double minProbability) {
    double ret = msparserPINVOKE.ms_peptidesummary_getSLThresholdFromMinProbability(minProbability);
    return ret;
  }

  /// <summary>
  /// Returns a vectori created with ownership true for (q, p).
  /// </summary>
  public vectori getPeptideAmbiguityRanks(int q, int p) {
    vectori ret = new vectori(msparserPINVOKE.ms_peptidesummary_getPeptideAmbiguityRanks(swigCPtr, q, p), true);
    return ret;
  }

  /// <summary>
  /// The enum member is cast to its int value before the call. Example: BUGFIX_10780 is passed as
  /// 10780.
  /// </summary>
  public bool isDataCached(ms_peptidesummary.BUGFIX_NUM bugNum) {
    bool ret = msparserPINVOKE.ms_peptidesummary_isDataCached(swigCPtr, (int)bugNum);
    return ret;
  }

  /// <summary>
  /// Read once from native code when the class's static fields are initialized, not on each access.
  /// </summary>
  public static readonly int PEPS_PER_QUERY = msparserPINVOKE.ms_peptidesummary_PEPS_PER_QUERY_get();
  /// <summary>
  /// Members are not in numeric order; for example, BUGFIX_11481 follows BUGFIX_12317. Code must
  /// not assume that declaration order matches value order.
  /// </summary>
  public enum BUGFIX_NUM {
    BUGFIX_10780 = 10780,
    BUGFIX_10995 = 10995,
    BUGFIX_11002 = 11002,
    BUGFIX_11018 = 11018,
    BUGFIX_11235 = 11235,
    BUGFIX_11254 = 11254,
    BUGFIX_11344 = 11344,
    BUGFIX_11411 = 11411,
    BUGFIX_11425 = 11425,
    BUGFIX_11438 = 11438,
    BUGFIX_11483 = 11483,
    BUGFIX_11499 = 11499,
    BUGFIX_11856 = 11856,
    BUGFIX_12123 = 12123,
    BUGFIX_12317 = 12317,
    BUGFIX_11481 = 11481,
    BUGFIX_12538 = 12538,
    BUGFIX_12729 = 12729,
    BUGFIX_12740 = 12740,
    BUGFIX_13324 = 13324,
    BUGFIX_12447 = 12447,
    BUGFIX_13759 = 13759
  }

  /// <summary>
  /// Bit flags in three groups. Bits 0 to 4 (values 1 to 16) are RESFILE_ entries, bits 8 to 14
  /// (256 to 16384) are PEPSUMMARY_ entries, and bit 16 (65536) is CACHE_MISSING_RESFILE, so
  /// masking with 0xFF or 0x7F00 isolates one group. Example: 8 | 2048 = 2056 has both
  /// RESFILE_CACHE_VALID and PEPSUMMARY_CACHE_VALID set.
  /// </summary>
  public enum CACHE_STATUS {
    CACHE_MISSING_RESFILE = (0x1<<16),
    RESFILE_CACHE_FILE_NOT_PRESENT = (1<<0),
    RESFILE_CACHE_BEING_CREATED = (1<<1),
    RESFILE_CACHE_DISABLED_IN_OPTIONS = (1<<2),
    RESFILE_CACHE_VALID = (1<<3),
    RESFILE_CACHE_CAN_CREATE = (1<<4),
    PEPSUMMARY_CACHE_FILE_NOT_PRESENT = (1<<8),
    PEPSUMMARY_CACHE_BEING_CREATED = (1<<9),
    PEPSUMMARY_CACHE_DISABLED_IN_OPTIONS = (1<<10),
    PEPSUMMARY_CACHE_VALID = (1<<11),
    PEPSUMMARY_CACHE_CAN_CREATE = (1<<12),
    PEPSUMMARY_CACHE_STATUS_NOT_AVAILABLE = (1<<13),
    PEPSUMMARY_CACHE_NOT_FOR_PMF = (1<<14),
  }

  /// <summary>
  /// Single-bit values from 1 to 4096, plus MSPEPSUM_NONE = 0, which can be combined with the |
  /// operator. Example: MSPEPSUM_USE_CACHE | MSPEPSUM_PERCOLATOR gives 2 | 1 = 3. The enum has no
  /// Flags attribute, so ToString on such a combination prints the number.
  /// </summary>
  public enum MSPEPSUM {
    MSPEPSUM_NONE = 0,
    MSPEPSUM_PERCOLATOR = (1<<0),
    MSPEPSUM_USE_CACHE = (1<<1),
    MSPEPSUM_SINGLE_HIT_DBIDX = (1<<2),
    MSPEPSUM_USE_HOMOLOGY_THRESH = (1<<3),
    MSPEPSUM_NO_PROTEIN_GROUPING = (1<<4),
    MSPEPSUM_DISCARD_RELOADABLE = (1<<5),
    MSPEPSUM_DEFERRED_CREATE = (1<<6),
    MSPEPSUM_CACHE_IGNORE_DATE_CHANGE = (1<<7),
    MSPEPSUM_REMOVE_CHIMERIC_DUPES = (1<<8),
    MSPEPSUM_SL_INTEGRATED = (1<<9),
    MSPEPSUM_SL_ONLY = (1<<10),
    MSPEPSUM_CROSSLINK_INTEGRATED = (1<<11),
    MSPEPSUM_CROSSLINK_ONLY = (1<<12)
  }

  /// <summary>
  /// QL_FIRST and QL_ALL share 0. The next three count up implicitly: QL_UNASSIGNED is 1,
  /// QL_BELOW_IDENTITY is 2 and QL_BELOW_HOMOLOGY is 3. QL_IGNORE_IONS_SCORE_BELOW is 4 and QL_LAST
  /// aliases it, so a loop from QL_FIRST to QL_LAST visits five values.
  /// </summary>
  public enum QL_FLAG {
    QL_FIRST = 0,
    QL_ALL = 0,
    QL_UNASSIGNED,
    QL_BELOW_IDENTITY,
    QL_BELOW_HOMOLOGY,
    QL_IGNORE_IONS_SCORE_BELOW,
    /// <summary>
    /// A member added after QL_IGNORE_IONS_SCORE_BELOW needs QL_LAST moved as well, or loops
    /// bounded by QL_LAST will skip the new value.
    /// </summary>
    QL_LAST = QL_IGNORE_IONS_SCORE_BELOW
  }

}

}

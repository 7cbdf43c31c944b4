/*
 * Exposes a native protein-summary results object as a subclass of ms_mascotresults. A constructor
 * passes the resfile handle and optional settings to one of seven native constructors. The wrapper
 * keeps the derived pointer for its own calls and gives the base an upcast pointer with the same
 * ownership flag. Lookups keyed by q and p forward their arguments unchanged to msparserPINVOKE
 * entries and wrap returned peptides and vectors with ownership. Disposal deletes through the
 * derived entry first, then lets the base release its own handle.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;


public class ms_proteinsummary : ms_mascotresults {
  /// <summary>
  /// Pointer to the derived native object. It is stored apart from the base's handle because the
  /// upcast address can differ from it.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// SWIGUpcast converts cPtr to the base type's address before the base constructor stores it.
  /// cMemoryOwn goes to the base, which holds the inherited swigCMemOwn flag this class reads and
  /// clears.
  /// </summary>
  internal ms_proteinsummary(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_proteinsummary_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_proteinsummary obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if this wrapper does not own the object. Otherwise it returns the derived pointer after
  /// Dispose has cleared ownership and zeroed the handle, so nothing is deleted.
  /// </summary>
  internal static HandleRef swigRelease(ms_proteinsummary obj) {
    HandleRef ptr = new HandleRef(null, IntPtr.Zero);

    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
    }
    return ptr;
  }

  /// <summary>
  /// While owning, deletes through the derived entry and clears swigCMemOwn, so base.Dispose finds
  /// ownership already given up. Both steps run under the same lock. A repeat call finds a zero
  /// handle and goes straight to the base.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_proteinsummary(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The constructor overloads drop arguments from the end, and each calls its own native entry.
  /// Trailing arguments that are left out are never passed. Any native exception is rethrown after
  /// the wrapper has taken ownership.
  /// </summary>
  public ms_proteinsummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile, string singleHit) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_0(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile, singleHit), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_proteinsummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport, string unigeneIndexFile) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_1(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport, unigeneIndexFile), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_proteinsummary(ms_mascotresfilebase resfile, uint flags, double minProbability, int maxHitsToReport) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_2(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability, maxHitsToReport), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_proteinsummary(ms_mascotresfilebase resfile, uint flags, double minProbability) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_3(ms_mascotresfilebase.getCPtr(resfile), flags, minProbability), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_proteinsummary(ms_mascotresfilebase resfile, uint flags) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_4(ms_mascotresfilebase.getCPtr(resfile), flags), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_proteinsummary(ms_mascotresfilebase resfile) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_5(ms_mascotresfilebase.getCPtr(resfile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Takes its settings from an ms_mascotresults_params object instead of separate arguments. A
  /// null parameters object is passed as a zero handle.
  /// </summary>
  public ms_proteinsummary(ms_mascotresfilebase resfile, ms_mascotresults_params parameters) : this(msparserPINVOKE.new_ms_proteinsummary__SWIG_6(ms_mascotresfilebase.getCPtr(resfile), ms_mascotresults_params.getCPtr(parameters)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Every call returns a new owning wrapper, and each one frees its own native peptide when
  /// disposed.
  /// </summary>
  public override ms_peptide getPeptide(int q, int p) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_proteinsummary_getPeptide(swigCPtr, q, p), true);
    return ret;
  }

  public override double getIonsScore(int q, int p, bool decoy) {
    double ret = msparserPINVOKE.ms_proteinsummary_getIonsScore(swigCPtr, q, p, decoy);
    return ret;
  }

  /// <summary>
  /// The rules enum is cast to int for the native call. The two-argument overload calls a separate
  /// entry that takes no rules.
  /// </summary>
  public override bool isPeptideUnique(int q, int p, ms_mascotresults.UNIQUE_PEP_RULES rules) {
    bool ret = msparserPINVOKE.ms_proteinsummary_isPeptideUnique__SWIG_0(swigCPtr, q, p, (int)rules);
    return ret;
  }

  public override bool isPeptideUnique(int q, int p) {
    bool ret = msparserPINVOKE.ms_proteinsummary_isPeptideUnique__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// pep is a native pointer-to-pointer handle passed straight through. The bool result comes from
  /// the native call, followed by the pending-exception check.
  /// </summary>
  public override bool getPeptide_1(int q, int p, SWIGTYPE_p_p_quasanix__ms_peptide pep) {
    bool ret = msparserPINVOKE.ms_proteinsummary_getPeptide_1(swigCPtr, q, p, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(pep));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// quotes is forwarded as is. The two-argument overload uses an entry without it.
  /// </summary>
  public override string getProteinsWithThisPepMatch(int q, int p, bool quotes) {
    string ret = msparserPINVOKE.ms_proteinsummary_getProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, quotes);
    return ret;
  }

  public override string getProteinsWithThisPepMatch(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The vectors are passed by their existing native handles rather than copied here, so anything
  /// the native call writes into them is visible to the caller. The returned VectorString is a new
  /// owning wrapper. The overload with psmComponent passes one more vector in the same way.
  /// </summary>
  public override VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_proteinsummary_getAllProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db, vectori psmComponent) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_proteinsummary_getAllProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db), vectori.getCPtr(psmComponent)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native int directly. db, acc and dupe_status are passed by handle, as in the
  /// lookups above.
  /// </summary>
  public override int getAllFamilyMembersWithThisPepMatch(int hit, int q, int p, vectori db, VectorString acc, vectori dupe_status) {
    int ret = msparserPINVOKE.ms_proteinsummary_getAllFamilyMembersWithThisPepMatch(swigCPtr, hit, q, p, vectori.getCPtr(db), VectorString.getCPtr(acc), vectori.getCPtr(dupe_status));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// These string getters forward q and p unchanged and return the native string. None of them
  /// checks for a pending exception.
  /// </summary>
  public override string getErrTolModString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getErrTolModString(swigCPtr, q, p);
    return ret;
  }

  public override string getLibraryModString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getLibraryModString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModMasterString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getErrTolModMasterString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModSlaveString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getErrTolModSlaveString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModPepString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getErrTolModPepString(swigCPtr, q, p);
    return ret;
  }

  public override string getErrTolModReqPepString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getErrTolModReqPepString(swigCPtr, q, p);
    return ret;
  }

  public override string getTagString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getTagString(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// The start and the end of the tag delta range come from two separate native calls.
  /// </summary>
  public override int getTagDeltaRangeStart(int q, int p) {
    int ret = msparserPINVOKE.ms_proteinsummary_getTagDeltaRangeStart(swigCPtr, q, p);
    return ret;
  }

  public override int getTagDeltaRangeEnd(int q, int p) {
    int ret = msparserPINVOKE.ms_proteinsummary_getTagDeltaRangeEnd(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// psmComponent is cast to int. The two-argument overload calls an entry without it.
  /// </summary>
  public override string getTerminalResiduesString(int q, int p, ms_peptide.PSM psmComponent) {
    string ret = msparserPINVOKE.ms_proteinsummary_getTerminalResiduesString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
    return ret;
  }

  public override string getTerminalResiduesString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getTerminalResiduesString__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  public override string getComponentString(int q, int p, ms_peptide.PSM psmComponent) {
    string ret = msparserPINVOKE.ms_proteinsummary_getComponentString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
    return ret;
  }

  public override string getComponentString(int q, int p) {
    string ret = msparserPINVOKE.ms_proteinsummary_getComponentString__SWIG_1(swigCPtr, q, p);
    return ret;
  }

  /// <summary>
  /// OneInXprobRnd is passed through as a double, and the cutoff comes back as an int.
  /// </summary>
  public override int getProteinScoreCutoff(double OneInXprobRnd) {
    int ret = msparserPINVOKE.ms_proteinsummary_getProteinScoreCutoff(swigCPtr, OneInXprobRnd);
    return ret;
  }

  /// <summary>
  /// Declared here rather than overriding the base, so these two calls exist only on this class.
  /// </summary>
  public int getNumPmfQueriesUsed() {
    int ret = msparserPINVOKE.ms_proteinsummary_getNumPmfQueriesUsed(swigCPtr);
    return ret;
  }

  public bool isPmfQueryUsed(int queryIdx) {
    bool ret = msparserPINVOKE.ms_proteinsummary_isPmfQueryUsed(swigCPtr, queryIdx);
    return ret;
  }

  /// <summary>
  /// Returns an owning vectori that is freed when the returned wrapper is disposed.
  /// </summary>
  public override vectori getPepsWithSameScore(int q, int p) {
    vectori ret = new vectori(msparserPINVOKE.ms_proteinsummary_getPepsWithSameScore(swigCPtr, q, p), true);
    return ret;
  }

  /// <summary>
  /// The native call sets both OUTPUT and arg4, and the bool result is returned separately. A
  /// pending native exception is rethrown only after both out values have been set.
  /// </summary>
  public override bool getComponentIntensity(int q, int p, string componentName, out double OUTPUT, out double arg4) {
    bool ret = msparserPINVOKE.ms_proteinsummary_getComponentIntensity(swigCPtr, q, p, componentName, out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The second index is named h here, but it goes to the native call in the same position that p
  /// takes elsewhere.
  /// </summary>
  public override bool isValidQandP(int q, int h) {
    bool ret = msparserPINVOKE.ms_proteinsummary_isValidQandP(swigCPtr, q, h);
    return ret;
  }

  /// <summary>
  /// The native int status is cast back to QUANT_COMPONENT_STATUS. The overload without method
  /// calls a separate native entry.
  /// </summary>
  public override ms_mascotresults.QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component, ms_quant_method method) {
    ms_mascotresults.QUANT_COMPONENT_STATUS ret = (ms_mascotresults.QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_proteinsummary_getQuantitationComponentForPeptide__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), ms_quant_method.getCPtr(method));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override ms_mascotresults.QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component) {
    ms_mascotresults.QUANT_COMPONENT_STATUS ret = (ms_mascotresults.QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_proteinsummary_getQuantitationComponentForPeptide__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }
}

}

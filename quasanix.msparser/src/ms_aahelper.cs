/*
 * Wraps a native amino-acid helper object in a managed class, and every method passes swigCPtr to
 * a msparserPINVOKE entry point. Constructors build the native object from a results file, a
 * results summary or another helper, and the wrapper owns what they create and frees it in
 * Dispose. Setters and getters exchange the enzyme, masses and modification lists with that native
 * object. Peptide iteration keeps its position inside the native object, so those calls share
 * state across calls on one instance.
 */
namespace quasanix.msparser;

using System;
using System.Runtime.InteropServices;

public class ms_aahelper : ms_errors {
  /// <summary>
  /// Pointer to the derived native object; the base class gets the upcast pointer, and the
  /// ownership flag swigCMemOwn is declared in the base.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base constructor receives the pointer converted by ms_aahelper_SWIGUpcast, so ms_errors
  /// calls act on the base part of the same native object, while this class keeps the unconverted
  /// pointer for its own calls.
  /// </summary>
  internal ms_aahelper(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_aahelper_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_aahelper obj) {
    // A null wrapper maps to a zero pointer, so passing null to any native call here sends a null
    // object instead of throwing in managed code.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller: throws if this wrapper does not own the object, clears
  /// the flag so Dispose skips deletion, disposes the wrapper, and returns the handle copied before
  /// Dispose zeroed swigCPtr.
  /// </summary>
  internal static HandleRef swigRelease(ms_aahelper obj) {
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
  /// Under a lock on this instance, deletes the native object only when owned, then zeroes the
  /// handle so a second call deletes nothing; base.Dispose runs in every case so the ms_errors part
  /// is released as well.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_aahelper(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_aahelper() : this(msparserPINVOKE.new_ms_aahelper__SWIG_0(), true) {
  }

  /// <summary>
  /// The chained constructor runs first, so the native object is already wrapped and owned by this
  /// instance when a pending native error is rethrown here.
  /// </summary>
  public ms_aahelper(ms_mascotresfilebase resfile, string enzymeFileName, string quantSchemaFilePath, string unimodSchemaFilePath) : this(msparserPINVOKE.new_ms_aahelper__SWIG_1(ms_mascotresfilebase.getCPtr(resfile), enzymeFileName, quantSchemaFilePath, unimodSchemaFilePath), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overloads with fewer path arguments call their own native entry points rather than supplying a
  /// default path from managed code.
  /// </summary>
  public ms_aahelper(ms_mascotresfilebase resfile, string enzymeFileName, string quantSchemaFilePath) : this(msparserPINVOKE.new_ms_aahelper__SWIG_2(ms_mascotresfilebase.getCPtr(resfile), enzymeFileName, quantSchemaFilePath), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_aahelper(ms_mascotresfilebase resfile, string enzymeFileName) : this(msparserPINVOKE.new_ms_aahelper__SWIG_3(ms_mascotresfilebase.getCPtr(resfile), enzymeFileName), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_aahelper(ms_mascotresults summary, string enzymeFileName, string quantSchemaFilePath, string unimodSchemaFilePath) : this(msparserPINVOKE.new_ms_aahelper__SWIG_4(ms_mascotresults.getCPtr(summary), enzymeFileName, quantSchemaFilePath, unimodSchemaFilePath), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_aahelper(ms_mascotresults summary, string enzymeFileName, string quantSchemaFilePath) : this(msparserPINVOKE.new_ms_aahelper__SWIG_5(ms_mascotresults.getCPtr(summary), enzymeFileName, quantSchemaFilePath), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_aahelper(ms_mascotresults summary, string enzymeFileName) : this(msparserPINVOKE.new_ms_aahelper__SWIG_6(ms_mascotresults.getCPtr(summary), enzymeFileName), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// A null right reaches the native copy constructor as a zero pointer through getCPtr.
  /// </summary>
  public ms_aahelper(ms_aahelper right) : this(msparserPINVOKE.new_ms_aahelper__SWIG_7(getCPtr(right)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_aahelper right) {
    msparserPINVOKE.ms_aahelper_copyFrom(swigCPtr, ms_aahelper.getCPtr(right));
  }

  public void defaultValues() {
    msparserPINVOKE.ms_aahelper_defaultValues(swigCPtr);
  }

  public void setEnzyme(ms_enzyme enzyme) {
    msparserPINVOKE.ms_aahelper_setEnzyme(swigCPtr, ms_enzyme.getCPtr(enzyme));
  }

  public ms_enzyme getEnzyme() {
    IntPtr cPtr = msparserPINVOKE.ms_aahelper_getEnzyme(swigCPtr);
    // A zero pointer yields null; otherwise the wrapper is created without ownership, so disposing
    // it leaves the native enzyme in place.
    ms_enzyme ret = (cPtr == IntPtr.Zero) ? null : new ms_enzyme(cPtr, false);
    return ret;
  }

  public void setMasses(ms_masses masses) {
    msparserPINVOKE.ms_aahelper_setMasses(swigCPtr, ms_masses.getCPtr(masses));
  }

  public ms_masses getMasses() {
    IntPtr cPtr = msparserPINVOKE.ms_aahelper_getMasses(swigCPtr);
    // Same non-owning pattern as getEnzyme: disposing the returned wrapper never deletes the
    // native masses object.
    ms_masses ret = (cPtr == IntPtr.Zero) ? null : new ms_masses(cPtr, false);
    return ret;
  }

  public void setAvailableModifications(ms_modvector fixedModVector, ms_modvector varModVector) {
    msparserPINVOKE.ms_aahelper_setAvailableModifications(swigCPtr, ms_modvector.getCPtr(fixedModVector), ms_modvector.getCPtr(varModVector));
  }

  public ms_modvector getFixedMods() {
    // Unlike getEnzyme and getMasses, the wrapper owns the returned vector, so each call produces
    // a vector that the caller's wrapper frees on Dispose.
    ms_modvector ret = new ms_modvector(msparserPINVOKE.ms_aahelper_getFixedMods(swigCPtr), true);
    return ret;
  }

  public ms_modvector getVarMods() {
    ms_modvector ret = new ms_modvector(msparserPINVOKE.ms_aahelper_getVarMods(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// The iteration position is stored in the native object: getNextPeptide, getPepStart, getPepEnd
  /// and getMissed take nothing but swigCPtr, so they read what this call and later advances left
  /// there.
  /// </summary>
  public void startIteratePeptides(string sequenceProtein, int sizeProtein, int pfa) {
    msparserPINVOKE.ms_aahelper_startIteratePeptides(swigCPtr, sequenceProtein, sizeProtein, pfa);
  }

  public bool getNextPeptide() {
    bool ret = msparserPINVOKE.ms_aahelper_getNextPeptide(swigCPtr);
    return ret;
  }

  public int getPepStart() {
    int ret = msparserPINVOKE.ms_aahelper_getPepStart(swigCPtr);
    return ret;
  }

  public int getPepEnd() {
    int ret = msparserPINVOKE.ms_aahelper_getPepEnd(swigCPtr);
    return ret;
  }

  public int getMissed() {
    int ret = msparserPINVOKE.ms_aahelper_getMissed(swigCPtr);
    return ret;
  }

  public void stopIteratePeptides() {
    msparserPINVOKE.ms_aahelper_stopIteratePeptides(swigCPtr);
  }

  /// <summary>
  /// massType crosses the boundary as its int value, and a pending native error is rethrown after
  /// the call.
  /// </summary>
  public double calcPeptideMZ(string proteinStr, int proteinLen, int startPos, int endPos, vectori numThatMustBeModded, int charge, MASS_TYPE massType, ms_errs err) {
    double ret = msparserPINVOKE.ms_aahelper_calcPeptideMZ(swigCPtr, proteinStr, proteinLen, startPos, endPos, vectori.getCPtr(numThatMustBeModded), charge, (int)massType, ms_errs.getCPtr(err));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_peptide createPeptide(string proteinStr, int proteinLen, int startPos, int endPos, vectori varMods, vectori varModsWhichNl, int charge, MASS_TYPE massType, ms_errs err) {
    // The result is wrapped with ownership, so disposing the returned ms_peptide frees the native
    // peptide.
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_aahelper_createPeptide__SWIG_0(swigCPtr, proteinStr, proteinLen, startPos, endPos, vectori.getCPtr(varMods), vectori.getCPtr(varModsWhichNl), charge, (int)massType, ms_errs.getCPtr(err)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Adds the summed-modification vectors and uses a separate native entry point; ownership of the
  /// result works as in the shorter overload.
  /// </summary>
  public ms_peptide createPeptide(string proteinStr, int proteinLen, int startPos, int endPos, vectori varMods, vectori varModsWhichNl, vectori summedMods, vectori summedModsWhichNl, int charge, MASS_TYPE massType, ms_errs err) {
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_aahelper_createPeptide__SWIG_1(swigCPtr, proteinStr, proteinLen, startPos, endPos, vectori.getCPtr(varMods), vectori.getCPtr(varModsWhichNl), vectori.getCPtr(summedMods), vectori.getCPtr(summedModsWhichNl), charge, (int)massType, ms_errs.getCPtr(err)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_peptide createCrosslinkedPeptide(ms_peptide pepAlpha, ms_peptide pepBeta, ms_linker_site_vector linkedSites, ms_errs err) {
    // The crosslinked result is also owned by the returned wrapper.
    ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_aahelper_createCrosslinkedPeptide(swigCPtr, ms_peptide.getCPtr(pepAlpha), ms_peptide.getCPtr(pepBeta), ms_linker_site_vector.getCPtr(linkedSites), ms_errs.getCPtr(err)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The two overloads differ only in whether fragNlType is passed; the returned vectord is owned
  /// by the caller, and unlike calcPeptideMZ no pending native error is checked after this call.
  /// </summary>
  public vectord calcFragments(ms_peptide peptide, int seriesID, bool doubleCharged, double minMass, double maxMass, MASS_TYPE massType, ms_fragmentvector fragments, ms_errs err, FRAG_NL fragNlType) {
    vectord ret = new vectord(msparserPINVOKE.ms_aahelper_calcFragments__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), seriesID, doubleCharged, minMass, maxMass, (int)massType, ms_fragmentvector.getCPtr(fragments), ms_errs.getCPtr(err), (int)fragNlType), true);
    return ret;
  }

  public vectord calcFragments(ms_peptide peptide, int seriesID, bool doubleCharged, double minMass, double maxMass, MASS_TYPE massType, ms_fragmentvector fragments, ms_errs err) {
    vectord ret = new vectord(msparserPINVOKE.ms_aahelper_calcFragments__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), seriesID, doubleCharged, minMass, maxMass, (int)massType, ms_fragmentvector.getCPtr(fragments), ms_errs.getCPtr(err)), true);
    return ret;
  }

  /// <summary>
  /// Takes an integer fragment charge instead of the doubleCharged flag and returns the native
  /// bool; as with calcFragments, no pending native error is checked.
  /// </summary>
  public bool calcFragmentsEx(ms_peptide peptide, int seriesID, int fragCharge, double minMass, double maxMass, MASS_TYPE massType, ms_fragmentvector fragments, ms_errs err, FRAG_NL fragNlType) {
    bool ret = msparserPINVOKE.ms_aahelper_calcFragmentsEx__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), seriesID, fragCharge, minMass, maxMass, (int)massType, ms_fragmentvector.getCPtr(fragments), ms_errs.getCPtr(err), (int)fragNlType);
    return ret;
  }

  public bool calcFragmentsEx(ms_peptide peptide, int seriesID, int fragCharge, double minMass, double maxMass, MASS_TYPE massType, ms_fragmentvector fragments, ms_errs err) {
    bool ret = msparserPINVOKE.ms_aahelper_calcFragmentsEx__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), seriesID, fragCharge, minMass, maxMass, (int)massType, ms_fragmentvector.getCPtr(fragments), ms_errs.getCPtr(err));
    return ret;
  }

  /// <summary>
  /// The two values use separate bits (1 and 0x10) and are cast to int when passed to calcFragments
  /// or calcFragmentsEx.
  /// </summary>
  public enum FRAG_NL {
    FRAG_NL_PRIMARY = 1,
    FRAG_NL_SECONDARY = 0x10
  }

}

/*
 * Wraps a native modification definition. Its title, type, list flags, delta and terminus masses,
 * modified residues, neutral losses, ignore masses and linker attributes are each read or set by
 * passing swigCPtr to a msparserPINVOKE call. Mass getters take a MASS_TYPE and pass it as an int,
 * while setters take massMono and massAve values side by side. Lifetime follows swigCMemOwn,
 * shared with the ms_customproperty base that receives the upcast pointer: public constructors own
 * their object, and wrappers made by ms_modfile and ms_modvector lookups do not. Vector getters
 * return owning vectord or vectorb wrappers.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_modification : ms_customproperty {
  /// <summary>
  /// Native pointer of this object. HandleRef keeps the wrapper alive for the length of each native
  /// call. It becomes a zero handle after Dispose.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base ms_customproperty gets the upcast pointer, so its inherited calls address the same
  /// native object.
  /// </summary>
  internal ms_modification(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_modification_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_modification obj) {
    // A null wrapper becomes a zero handle, which is how a missing ms_modification argument
    // reaches native calls.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership out of this wrapper. The flag is cleared before Dispose so nothing is
  /// deleted, then the saved pointer is returned. It throws when this wrapper is not the owner.
  /// </summary>
  internal static HandleRef swigRelease(ms_modification obj) {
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

  protected override void Dispose(bool disposing) {
    lock(this) {
      // Skipped once the handle is zero, so disposing twice deletes nothing the second time.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete so the same native object cannot be freed again
          // by a later call.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_modification(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The mass file is passed as a pointer. Like the other public constructors, this one passes
  /// true, so the wrapper owns the native object.
  /// </summary>
  public ms_modification(ms_masses massFile) : this(msparserPINVOKE.new_ms_modification__SWIG_0(ms_masses.getCPtr(massFile)), true) {
  }

  public ms_modification() : this(msparserPINVOKE.new_ms_modification__SWIG_1(), true) {
  }

  public ms_modification(ms_modification src) : this(msparserPINVOKE.new_ms_modification__SWIG_2(ms_modification.getCPtr(src)), true) {
    // Rethrows any error the native copy left pending before the new wrapper is handed back.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_modification_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_modification src) {
    msparserPINVOKE.ms_modification_copyFrom(swigCPtr, ms_modification.getCPtr(src));
  }

  public string getClassification() {
    string ret = msparserPINVOKE.ms_modification_getClassification(swigCPtr);
    return ret;
  }

  public bool getFromUnimod(string modName, ms_umod_configfile umod_file) {
    // Returns the boolean from the native lookup of modName in umod_file. No pending-error check
    // follows this call.
    bool ret = msparserPINVOKE.ms_modification_getFromUnimod(swigCPtr, modName, ms_umod_configfile.getCPtr(umod_file));
    return ret;
  }

  public void setMassFile(ms_masses massFile) {
    msparserPINVOKE.ms_modification_setMassFile(swigCPtr, ms_masses.getCPtr(massFile));
  }

  public ms_masses getMassFile() {
    IntPtr cPtr = msparserPINVOKE.ms_modification_getMassFile(swigCPtr);
    // Non-owning wrapper, or null for a zero pointer. Disposing it never deletes the mass file.
    ms_masses ret = (cPtr == IntPtr.Zero) ? null : new ms_masses(cPtr, false);
    return ret;
  }

  public void copyMassFile(ms_masses massFile) {
    msparserPINVOKE.ms_modification_copyMassFile(swigCPtr, ms_masses.getCPtr(massFile));
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_modification_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_modification_setTitle(swigCPtr, value);
  }

  public int getModificationType() {
    int ret = msparserPINVOKE.ms_modification_getModificationType(swigCPtr);
    return ret;
  }

  public void setModificationType(int type) {
    msparserPINVOKE.ms_modification_setModificationType(swigCPtr, type);
  }

  public bool isHidden() {
    bool ret = msparserPINVOKE.ms_modification_isHidden(swigCPtr);
    return ret;
  }

  public void setHidden(bool value) {
    msparserPINVOKE.ms_modification_setHidden(swigCPtr, value);
  }

  public bool inShortList() {
    bool ret = msparserPINVOKE.ms_modification_inShortList(swigCPtr);
    return ret;
  }

  public void setInShortList(bool value) {
    msparserPINVOKE.ms_modification_setInShortList(swigCPtr, value);
  }

  public bool inLongList() {
    bool ret = msparserPINVOKE.ms_modification_inLongList(swigCPtr);
    return ret;
  }

  public void setInLongList(bool value) {
    msparserPINVOKE.ms_modification_setInLongList(swigCPtr, value);
  }

  public bool inErrorTolerant() {
    bool ret = msparserPINVOKE.ms_modification_inErrorTolerant(swigCPtr);
    return ret;
  }

  public void setInErrorTolerant(bool value) {
    msparserPINVOKE.ms_modification_setInErrorTolerant(swigCPtr, value);
  }

  public bool isSubstitution() {
    bool ret = msparserPINVOKE.ms_modification_isSubstitution(swigCPtr);
    return ret;
  }

  public double getDelta(MASS_TYPE massType) {
    // MASS_TYPE is passed as its underlying int, so the native side chooses the mass kind from
    // that number.
    double ret = msparserPINVOKE.ms_modification_getDelta(swigCPtr, (int)massType);
    return ret;
  }

  public void setDelta(double massMono, double massAve) {
    msparserPINVOKE.ms_modification_setDelta(swigCPtr, massMono, massAve);
  }

  public vectord getNeutralLoss(MASS_TYPE massType) {
    // The returned vectord owns its native vector, so disposing it frees that vector.
    vectord ret = new vectord(msparserPINVOKE.ms_modification_getNeutralLoss(swigCPtr, (int)massType), true);
    return ret;
  }

  public vectorb getNeutralLossRequired() {
    // Owning vectorb wrapper, handled the same way as the vectord from getNeutralLoss.
    vectorb ret = new vectorb(msparserPINVOKE.ms_modification_getNeutralLossRequired(swigCPtr), true);
    return ret;
  }

  public void setNeutralLoss(vectord massMono, vectord massAve, vectorb required) {
    // The three vectors go over as separate pointers, with a null one becoming a zero handle. Any
    // pending native error is rethrown afterwards.
    msparserPINVOKE.ms_modification_setNeutralLoss(swigCPtr, vectord.getCPtr(massMono), vectord.getCPtr(massAve), vectorb.getCPtr(required));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getNumberOfModifiedResidues() {
    int ret = msparserPINVOKE.ms_modification_getNumberOfModifiedResidues(swigCPtr);
    return ret;
  }

  public char getModifiedResidue(int n) {
    char ret = msparserPINVOKE.ms_modification_getModifiedResidue(swigCPtr, n);
    return ret;
  }

  public bool isResidueModified(char residue) {
    bool ret = msparserPINVOKE.ms_modification_isResidueModified(swigCPtr, residue);
    return ret;
  }

  public double getResidueMass(MASS_TYPE massType, char residue) {
    double ret = msparserPINVOKE.ms_modification_getResidueMass(swigCPtr, (int)massType, residue);
    return ret;
  }

  public void clearModifiedResidues() {
    msparserPINVOKE.ms_modification_clearModifiedResidues(swigCPtr);
  }

  public void appendModifiedResidue(char residue, double massMono, double massAve) {
    // Adds the residue and both of its masses in one call, so the two values are stored together
    // for that residue.
    msparserPINVOKE.ms_modification_appendModifiedResidue(swigCPtr, residue, massMono, massAve);
  }

  public double getNTerminusMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_modification_getNTerminusMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setNTerminusMass(double massMono, double massAve) {
    msparserPINVOKE.ms_modification_setNTerminusMass(swigCPtr, massMono, massAve);
  }

  public double getCTerminusMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_modification_getCTerminusMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setCTerminusMass(double massMono, double massAve) {
    msparserPINVOKE.ms_modification_setCTerminusMass(swigCPtr, massMono, massAve);
  }

  public int getNumberOfIgnoreMasses() {
    int ret = msparserPINVOKE.ms_modification_getNumberOfIgnoreMasses(swigCPtr);
    return ret;
  }

  public double getIgnoreMass(MASS_TYPE massType, int idx) {
    // The index goes over as is, and the result is read for the chosen MASS_TYPE.
    double ret = msparserPINVOKE.ms_modification_getIgnoreMass(swigCPtr, (int)massType, idx);
    return ret;
  }

  public void clearIgnoreMasses() {
    msparserPINVOKE.ms_modification_clearIgnoreMasses(swigCPtr);
  }

  public void appendIgnoreMass(double massMono, double massAve) {
    msparserPINVOKE.ms_modification_appendIgnoreMass(swigCPtr, massMono, massAve);
  }

  public vectord getReqPepNeutralLoss(MASS_TYPE massType) {
    vectord ret = new vectord(msparserPINVOKE.ms_modification_getReqPepNeutralLoss(swigCPtr, (int)massType), true);
    return ret;
  }

  public void setReqPepNeutralLoss(vectord valuesMono, vectord valuesAve) {
    // Both vectors are passed as pointers, and any native error is rethrown before returning.
    msparserPINVOKE.ms_modification_setReqPepNeutralLoss(swigCPtr, vectord.getCPtr(valuesMono), vectord.getCPtr(valuesAve));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public vectord getPepNeutralLoss(MASS_TYPE massType) {
    vectord ret = new vectord(msparserPINVOKE.ms_modification_getPepNeutralLoss(swigCPtr, (int)massType), true);
    return ret;
  }

  public void setPepNeutralLoss(vectord valuesMono, vectord valuesAve) {
    // Same pattern as setReqPepNeutralLoss: any pending error is rethrown once the native call
    // returns.
    msparserPINVOKE.ms_modification_setPepNeutralLoss(swigCPtr, vectord.getCPtr(valuesMono), vectord.getCPtr(valuesAve));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool isGeneratedMonoLinker() {
    bool ret = msparserPINVOKE.ms_modification_isGeneratedMonoLinker(swigCPtr);
    return ret;
  }

  public bool isLoopLinker() {
    bool ret = msparserPINVOKE.ms_modification_isLoopLinker(swigCPtr);
    return ret;
  }

  public string getCode() {
    string ret = msparserPINVOKE.ms_modification_getCode(swigCPtr);
    return ret;
  }

  public string getPairsWith() {
    string ret = msparserPINVOKE.ms_modification_getPairsWith(swigCPtr);
    return ret;
  }

  public string getMonoLinkTitle() {
    string ret = msparserPINVOKE.ms_modification_getMonoLinkTitle(swigCPtr);
    return ret;
  }

  public bool isCrossLinker() {
    bool ret = msparserPINVOKE.ms_modification_isCrossLinker(swigCPtr);
    return ret;
  }

  public void setIsCrossLinker(bool value) {
    msparserPINVOKE.ms_modification_setIsCrossLinker(swigCPtr, value);
  }

  public void setIsGeneratedMonoLinker(bool value) {
    msparserPINVOKE.ms_modification_setIsGeneratedMonoLinker(swigCPtr, value);
  }

  public void setIsLoopLinker(bool value) {
    msparserPINVOKE.ms_modification_setIsLoopLinker(swigCPtr, value);
  }

  public int getPositionInUnimodAsNeutralLoss() {
    int ret = msparserPINVOKE.ms_modification_getPositionInUnimodAsNeutralLoss(swigCPtr);
    return ret;
  }

  public void setPositionInUnimodAsNeutralLoss(int value) {
    msparserPINVOKE.ms_modification_setPositionInUnimodAsNeutralLoss(swigCPtr, value);
  }

  public void setCode(string code) {
    msparserPINVOKE.ms_modification_setCode(swigCPtr, code);
    // Unlike setTitle, this setter can surface a native error as a managed exception.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setPairsWith(string pairsWith) {
    msparserPINVOKE.ms_modification_setPairsWith(swigCPtr, pairsWith);
    // Also checks for a pending native error after storing the value.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setTitleSource(string unimodName, string specString) {
    msparserPINVOKE.ms_modification_setTitleSource(swigCPtr, unimodName, specString);
  }

}

}

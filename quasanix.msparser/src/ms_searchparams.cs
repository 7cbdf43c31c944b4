/*
 * Wraps a native search-parameters object and exposes its header fields through typed getters. The
 * public constructor asks the native layer to build the object from a results-file wrapper. After
 * that, every getter passes the stored handle to its own msparserPINVOKE entry point and returns
 * the value unchanged. An ownership flag, shared by the constructor, swigRelease and Dispose,
 * decides whether this wrapper deletes the native object when it is disposed or finalized. Getters
 * that return vectors hand back new wrappers that own their native vectors, so those results need
 * disposing separately from this object.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
///  
/// ms_searchparams — Parses search header fields to extract search parameters. 
///    
/// </summary>
public class ms_searchparams : IDisposable {
  /// <summary>
  /// Handle to the native object. HandleRef keeps this wrapper reachable for the length of each
  /// interop call that receives it. It is reset to a zero handle once the wrapper is disposed or
  /// released.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object. Dispose and swigRelease both clear it,
  /// so this wrapper runs the native delete at most once.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Wraps an existing native pointer. Passing false for cMemoryOwn leaves freeing to another
  /// owner, so Dispose will only drop the handle.
  /// </summary>
  internal ms_searchparams(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Unwraps a wrapper for native calls. A null wrapper becomes a zero handle instead of throwing,
  /// so a null argument reaches the native side as a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(ms_searchparams obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose, so
  /// Dispose zeroes the handle without deleting, and the saved handle is returned. Throws if this
  /// wrapper never owned the memory; a null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_searchparams obj) {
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
  /// Runs only when Dispose was never called, because Dispose suppresses finalization.
  /// </summary>
  ~ms_searchparams() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

	/// <summary>
	/// Locks on the instance so concurrent calls cannot both reach the native delete. A zero handle
	/// means the object was already disposed or released, so repeat calls do nothing. The flag is
	/// cleared before the delete, and the handle is zeroed whether or not this wrapper owned the
	/// object.
	/// </summary>
	protected virtual void Dispose(bool disposing)
	{
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
	    if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_searchparams(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Builds the native parameters from the given results file and takes ownership (true). A null
  /// resfile is passed as a zero handle. A native error is recorded as pending and rethrown here
  /// after the call returns, so a native failure surfaces as a managed exception from this
  /// constructor.
  /// </summary>
  public ms_searchparams(ms_mascotresfilebase resfile) : this(msparserPINVOKE.new_ms_searchparams(ms_mascotresfilebase.getCPtr(resfile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// This and each getter below forward the stored handle to a native function and return the value
  /// without checking for a pending native error, unlike the constructor.
  /// </summary>
  public string getLICENSE() {
    string ret = msparserPINVOKE.ms_searchparams_getLICENSE(swigCPtr);
    return ret;
  }

  public string getCOM() {
    string ret = msparserPINVOKE.ms_searchparams_getCOM(swigCPtr);
    return ret;
  }

  public int getSEG() {
    int ret = msparserPINVOKE.ms_searchparams_getSEG(swigCPtr);
    return ret;
  }

  public double getTOL() {
    double ret = msparserPINVOKE.ms_searchparams_getTOL(swigCPtr);
    return ret;
  }

  public string getTOLU() {
    string ret = msparserPINVOKE.ms_searchparams_getTOLU(swigCPtr);
    return ret;
  }

  public double getITOL() {
    double ret = msparserPINVOKE.ms_searchparams_getITOL(swigCPtr);
    return ret;
  }

  public string getITOLU() {
    string ret = msparserPINVOKE.ms_searchparams_getITOLU(swigCPtr);
    return ret;
  }

  public int getPFA() {
    int ret = msparserPINVOKE.ms_searchparams_getPFA(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The two overloads call separate native entry points. The indexed form reads one database entry
  /// whose valid index range is set by the native object; getNumberOfDatabases gives the count. The
  /// parameterless form is resolved entirely on the native side.
  /// </summary>
  public string getDB(int idx) {
    string ret = msparserPINVOKE.ms_searchparams_getDB__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public string getDB() {
    string ret = msparserPINVOKE.ms_searchparams_getDB__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumberOfDatabases() {
    int ret = msparserPINVOKE.ms_searchparams_getNumberOfDatabases(swigCPtr);
    return ret;
  }

  public string getMODS() {
    string ret = msparserPINVOKE.ms_searchparams_getMODS(swigCPtr);
    return ret;
  }

  public string getMASS() {
    string ret = msparserPINVOKE.ms_searchparams_getMASS(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to MASS_TYPE. C# enum casts do not validate, so an unexpected
  /// value gives an undeclared MASS_TYPE value rather than an exception.
  /// </summary>
  public MASS_TYPE getMassType() {
    MASS_TYPE ret = (MASS_TYPE)msparserPINVOKE.ms_searchparams_getMassType(swigCPtr);
    return ret;
  }

  public string getCLE() {
    string ret = msparserPINVOKE.ms_searchparams_getCLE(swigCPtr);
    return ret;
  }

  public string getFILENAME() {
    string ret = msparserPINVOKE.ms_searchparams_getFILENAME(swigCPtr);
    return ret;
  }

  public string getDATAURL() {
    string ret = msparserPINVOKE.ms_searchparams_getDATAURL(swigCPtr);
    return ret;
  }

  public string getQUE() {
    string ret = msparserPINVOKE.ms_searchparams_getQUE(swigCPtr);
    return ret;
  }

  public string getSEARCH() {
    string ret = msparserPINVOKE.ms_searchparams_getSEARCH(swigCPtr);
    return ret;
  }

  public string getUSERNAME() {
    string ret = msparserPINVOKE.ms_searchparams_getUSERNAME(swigCPtr);
    return ret;
  }

  public string getUSEREMAIL() {
    string ret = msparserPINVOKE.ms_searchparams_getUSEREMAIL(swigCPtr);
    return ret;
  }

  public int getUSERID() {
    int ret = msparserPINVOKE.ms_searchparams_getUSERID(swigCPtr);
    return ret;
  }

  public string getCHARGE() {
    string ret = msparserPINVOKE.ms_searchparams_getCHARGE(swigCPtr);
    return ret;
  }

  public string getINTERMEDIATE() {
    string ret = msparserPINVOKE.ms_searchparams_getINTERMEDIATE(swigCPtr);
    return ret;
  }

  public int getREPORT() {
    int ret = msparserPINVOKE.ms_searchparams_getREPORT(swigCPtr);
    return ret;
  }

  public bool getOVERVIEW() {
    bool ret = msparserPINVOKE.ms_searchparams_getOVERVIEW(swigCPtr);
    return ret;
  }

  public string getFORMAT() {
    string ret = msparserPINVOKE.ms_searchparams_getFORMAT(swigCPtr);
    return ret;
  }

  public string getFORMVER() {
    string ret = msparserPINVOKE.ms_searchparams_getFORMVER(swigCPtr);
    return ret;
  }

  public string getIT_MODS() {
    string ret = msparserPINVOKE.ms_searchparams_getIT_MODS(swigCPtr);
    return ret;
  }

  /// <summary>
  /// num is interpreted by the native object; no range check is made here.
  /// </summary>
  public string getUSERField(int num) {
    string ret = msparserPINVOKE.ms_searchparams_getUSERField(swigCPtr, num);
    return ret;
  }

  public string getAllUSERParams() {
    string ret = msparserPINVOKE.ms_searchparams_getAllUSERParams(swigCPtr);
    return ret;
  }

  public double getPRECURSOR() {
    double ret = msparserPINVOKE.ms_searchparams_getPRECURSOR(swigCPtr);
    return ret;
  }

  public string getTAXONOMY() {
    string ret = msparserPINVOKE.ms_searchparams_getTAXONOMY(swigCPtr);
    return ret;
  }

  public string getREPTYPE() {
    string ret = msparserPINVOKE.ms_searchparams_getREPTYPE(swigCPtr);
    return ret;
  }

  public string getACCESSION() {
    string ret = msparserPINVOKE.ms_searchparams_getACCESSION(swigCPtr);
    return ret;
  }

  public int getSUBCLUSTER() {
    int ret = msparserPINVOKE.ms_searchparams_getSUBCLUSTER(swigCPtr);
    return ret;
  }

  public bool getICAT() {
    bool ret = msparserPINVOKE.ms_searchparams_getICAT(swigCPtr);
    return ret;
  }

  public string getINSTRUMENT() {
    string ret = msparserPINVOKE.ms_searchparams_getINSTRUMENT(swigCPtr);
    return ret;
  }

  public bool getERRORTOLERANT() {
    bool ret = msparserPINVOKE.ms_searchparams_getERRORTOLERANT(swigCPtr);
    return ret;
  }

  public string getRULES() {
    string ret = msparserPINVOKE.ms_searchparams_getRULES(swigCPtr);
    return ret;
  }

  public double getMinInternalMass() {
    double ret = msparserPINVOKE.ms_searchparams_getMinInternalMass(swigCPtr);
    return ret;
  }

  public double getMaxInternalMass() {
    double ret = msparserPINVOKE.ms_searchparams_getMaxInternalMass(swigCPtr);
    return ret;
  }

  public bool hasINTERNALS() {
    bool ret = msparserPINVOKE.ms_searchparams_hasINTERNALS(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The C# char is handed to the native call as the residue letter; which letters are accepted is
  /// not checked on the managed side.
  /// </summary>
  public double getResidueMass(char residue) {
    double ret = msparserPINVOKE.ms_searchparams_getResidueMass(swigCPtr, residue);
    return ret;
  }

  public double getCTermMass() {
    double ret = msparserPINVOKE.ms_searchparams_getCTermMass(swigCPtr);
    return ret;
  }

  public double getNTermMass() {
    double ret = msparserPINVOKE.ms_searchparams_getNTermMass(swigCPtr);
    return ret;
  }

  public double getHydrogenMass() {
    double ret = msparserPINVOKE.ms_searchparams_getHydrogenMass(swigCPtr);
    return ret;
  }

  public double getOxygenMass() {
    double ret = msparserPINVOKE.ms_searchparams_getOxygenMass(swigCPtr);
    return ret;
  }

  public double getCarbonMass() {
    double ret = msparserPINVOKE.ms_searchparams_getCarbonMass(swigCPtr);
    return ret;
  }

  public double getNitrogenMass() {
    double ret = msparserPINVOKE.ms_searchparams_getNitrogenMass(swigCPtr);
    return ret;
  }

  public double getElectronMass() {
    double ret = msparserPINVOKE.ms_searchparams_getElectronMass(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The variable- and fixed-modification getters from here on take an index num interpreted by the
  /// native object; nothing in this class bounds it.
  /// </summary>
  public string getVarModsName(int num) {
    string ret = msparserPINVOKE.ms_searchparams_getVarModsName(swigCPtr, num);
    return ret;
  }

  public double getVarModsDelta(int num) {
    double ret = msparserPINVOKE.ms_searchparams_getVarModsDelta(swigCPtr, num);
    return ret;
  }

  public double getVarModsNeutralLoss(int num) {
    double ret = msparserPINVOKE.ms_searchparams_getVarModsNeutralLoss(swigCPtr, num);
    return ret;
  }

  /// <summary>
  /// Wraps the returned native vector with ownership true, so the vectord deletes it when disposed
  /// or finalized. Each call yields a new wrapper.
  /// </summary>
  public vectord getVarModsNeutralLosses(int num) {
    vectord ret = new vectord(msparserPINVOKE.ms_searchparams_getVarModsNeutralLosses(swigCPtr, num), true);
    return ret;
  }

  public vectord getVarModsPepNeutralLoss(int num) {
    vectord ret = new vectord(msparserPINVOKE.ms_searchparams_getVarModsPepNeutralLoss(swigCPtr, num), true);
    return ret;
  }

  public vectord getVarModsReqPepNeutralLoss(int num) {
    vectord ret = new vectord(msparserPINVOKE.ms_searchparams_getVarModsReqPepNeutralLoss(swigCPtr, num), true);
    return ret;
  }

  public string getFixedModsName(int num) {
    string ret = msparserPINVOKE.ms_searchparams_getFixedModsName(swigCPtr, num);
    return ret;
  }

  public double getFixedModsDelta(int num) {
    double ret = msparserPINVOKE.ms_searchparams_getFixedModsDelta(swigCPtr, num);
    return ret;
  }

  public double getFixedModsNeutralLoss(int num) {
    double ret = msparserPINVOKE.ms_searchparams_getFixedModsNeutralLoss(swigCPtr, num);
    return ret;
  }

  public string getFixedModsResidues(int num) {
    string ret = msparserPINVOKE.ms_searchparams_getFixedModsResidues(swigCPtr, num);
    return ret;
  }

  /// <summary>
  /// Gives the count for the list read by getLibraryModName and getLibraryModDelta.
  /// </summary>
  public int getNumberOfLibraryMods() {
    int ret = msparserPINVOKE.ms_searchparams_getNumberOfLibraryMods(swigCPtr);
    return ret;
  }

  public string getLibraryModName(int num) {
    string ret = msparserPINVOKE.ms_searchparams_getLibraryModName(swigCPtr, num);
    return ret;
  }

  public double getLibraryModDelta(int num) {
    double ret = msparserPINVOKE.ms_searchparams_getLibraryModDelta(swigCPtr, num);
    return ret;
  }

  public string getErrTolParentFilename() {
    string ret = msparserPINVOKE.ms_searchparams_getErrTolParentFilename(swigCPtr);
    return ret;
  }

  public string getQUANTITATION() {
    string ret = msparserPINVOKE.ms_searchparams_getQUANTITATION(swigCPtr);
    return ret;
  }

  public string getCROSSLINKING() {
    string ret = msparserPINVOKE.ms_searchparams_getCROSSLINKING(swigCPtr);
    return ret;
  }

  public int getPEP_ISOTOPE_ERROR() {
    int ret = msparserPINVOKE.ms_searchparams_getPEP_ISOTOPE_ERROR(swigCPtr);
    return ret;
  }

  public int getDECOY() {
    int ret = msparserPINVOKE.ms_searchparams_getDECOY(swigCPtr);
    return ret;
  }

  public double getTARGET_FDR_PERCENT() {
    double ret = msparserPINVOKE.ms_searchparams_getTARGET_FDR_PERCENT(swigCPtr);
    return ret;
  }

  public int getPERCOLATE() {
    int ret = msparserPINVOKE.ms_searchparams_getPERCOLATE(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns an owning VectorString wrapper, handled like the vectord getters.
  /// </summary>
  public VectorString getML_ADAPTER_PARAM() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_searchparams_getML_ADAPTER_PARAM(swigCPtr), true);
    return ret;
  }

  public int getLIBRARY_SEARCH() {
    int ret = msparserPINVOKE.ms_searchparams_getLIBRARY_SEARCH(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the raw unsigned value rather than the nested MULTI_SITE_MODS enum, so comparing needs
  /// a cast. For example, (uint)MULTI_SITE_MODS.MSM_EXCLUSIVE_PLUS_VARIABLE equals 1.
  /// </summary>
  public uint getMULTI_SITE_MODS() {
    uint ret = msparserPINVOKE.ms_searchparams_getMULTI_SITE_MODS(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Names for values returned by getMULTI_SITE_MODS. Only 0 and 1 are declared, so any other
  /// returned value has no name here.
  /// </summary>
  public enum MULTI_SITE_MODS {
    MSM_NOT_PERMITTED = 0,
    MSM_EXCLUSIVE_PLUS_VARIABLE = 1
  }

}

}

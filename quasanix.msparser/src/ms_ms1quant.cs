/*
 * Exposes two native quantitation objects, per-charge-state data and a quantitation match, as
 * managed classes whose methods each forward one call through msparserPINVOKE using a stored
 * HandleRef. Each wrapper pairs its handle with the inherited swigCMemOwn flag, which decides
 * whether Dispose deletes the native object or only forgets it. Results come back in two ways:
 * wrappers built with true own a native object and free it on Dispose, while wrappers built with
 * false never delete theirs. Calls whose native side can report an error check
 * SWIGPendingException right after the call and rethrow it as a managed exception.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

/// <summary>
/// Holds numeric settings for one charge state, such as SPP widths, bucket width, alignment, rho,
/// fraction and intensity, plus bucket data that can be read per file or without a file index.
/// </summary>
public class ms_ms1quant_charge_state : ms_handle {
  /// <summary>
  /// Pointer typed for this class, kept apart from the upcast pointer the base receives; HandleRef
  /// keeps this wrapper reachable until a native call that uses it returns.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the pointer converted by SWIGUpcast to its own type, while this class keeps the
  /// unconverted one for its own native calls; cMemoryOwn sets whether Dispose will delete the
  /// object.
  /// </summary>
  internal ms_ms1quant_charge_state(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_charge_state_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so native functions receive a null pointer instead of
  /// the code throwing here.
  /// </summary>
  internal static HandleRef getCPtr(ms_ms1quant_charge_state obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a new owner: it throws unless this wrapper owns the object, clears
  /// the flag before Dispose so Dispose skips the delete, and then returns the still-live pointer.
  /// Afterwards swigCPtr is zero and this wrapper can no longer be used.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quant_charge_state obj) {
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
  /// The lock stops two concurrent Dispose calls from both deleting the object. The flag is cleared
  /// before the delete and the handle is zeroed afterwards, so a second Dispose does nothing but
  /// call the base. A non-owning wrapper only drops its handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_charge_state(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a new native object and takes ownership of it.
  /// </summary>
  public ms_ms1quant_charge_state() : this(msparserPINVOKE.new_ms_ms1quant_charge_state__SWIG_0(), true) {
  }

  /// <summary>
  /// Builds a new owned native object from an opaque body pointer; a null body becomes a zero
  /// pointer, and any error the native side reports is rethrown after construction.
  /// </summary>
  public ms_ms1quant_charge_state(SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body body) : this(msparserPINVOKE.new_ms_ms1quant_charge_state__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_charge_state_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Each getter reads the value from the native object on every call; nothing is cached on the
  /// managed side, so values set through another wrapper of the same object show up here.
  /// </summary>
  public double getCorrectedMinSPPwidth() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getCorrectedMinSPPwidth(swigCPtr);
    return ret;
  }

  public double getCorrectedMaxSPPwidth() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getCorrectedMaxSPPwidth(swigCPtr);
    return ret;
  }

  public double getCorrectedSPPwidth() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getCorrectedSPPwidth(swigCPtr);
    return ret;
  }

  public double getBucketWidth() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getBucketWidth(swigCPtr);
    return ret;
  }

  public double getMaxAlignment() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getMaxAlignment(swigCPtr);
    return ret;
  }

  public double getMatchedRho() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getMatchedRho(swigCPtr);
    return ret;
  }

  public double getMatchedFraction() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getMatchedFraction(swigCPtr);
    return ret;
  }

  public double getTotalIntensity() {
    double ret = msparserPINVOKE.ms_ms1quant_charge_state_getTotalIntensity(swigCPtr);
    return ret;
  }

  /// <summary>
  /// One overload counts buckets for the given file_index and the other takes no file index; both
  /// leave the choice of which data to use to the native side.
  /// </summary>
  public int getNumberOfBuckets(int file_index) {
    int ret = msparserPINVOKE.ms_ms1quant_charge_state_getNumberOfBuckets__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public int getNumberOfBuckets() {
    int ret = msparserPINVOKE.ms_ms1quant_charge_state_getNumberOfBuckets__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native call writes both out values and supplies the bool result; the managed code passes
  /// all three through unchanged.
  /// </summary>
  public bool getBucket(int index, out uint OUTPUT, out double arg2) {
    bool ret = msparserPINVOKE.ms_ms1quant_charge_state_getBucket__SWIG_0(swigCPtr, index, out OUTPUT, out arg2);
    return ret;
  }

  /// <summary>
  /// Same as the two-value getBucket overload, but with file_index passed first.
  /// </summary>
  public bool getBucket(int file_index, int index, out uint OUTPUT, out double arg3) {
    bool ret = msparserPINVOKE.ms_ms1quant_charge_state_getBucket__SWIG_1(swigCPtr, file_index, index, out OUTPUT, out arg3);
    return ret;
  }

  /// <summary>
  /// Setters pass the value through unchanged; no range or sign check happens on the managed side.
  /// </summary>
  public void setCorrectedMinSPPwidth(double width) {
    msparserPINVOKE.ms_ms1quant_charge_state_setCorrectedMinSPPwidth(swigCPtr, width);
  }

  public void setCorrectedMaxSPPwidth(double width) {
    msparserPINVOKE.ms_ms1quant_charge_state_setCorrectedMaxSPPwidth(swigCPtr, width);
  }

  public void setCorrectedSPPwidth(double width) {
    msparserPINVOKE.ms_ms1quant_charge_state_setCorrectedSPPwidth(swigCPtr, width);
  }

  public void setBucketWidth(double width) {
    msparserPINVOKE.ms_ms1quant_charge_state_setBucketWidth(swigCPtr, width);
  }

  public void setMaxAlignment(double alignemnt) {
    msparserPINVOKE.ms_ms1quant_charge_state_setMaxAlignment(swigCPtr, alignemnt);
  }

  public void setMatchedRho(double rho) {
    msparserPINVOKE.ms_ms1quant_charge_state_setMatchedRho(swigCPtr, rho);
  }

  public void setMatchedFraction(double fraction) {
    msparserPINVOKE.ms_ms1quant_charge_state_setMatchedFraction(swigCPtr, fraction);
  }

  public void setTotalIntensity(double intensity) {
    msparserPINVOKE.ms_ms1quant_charge_state_setTotalIntensity(swigCPtr, intensity);
  }

  /// <summary>
  /// The vector wrapper is built with false, so disposing it never frees the native storage it
  /// points to.
  /// </summary>
  public vectord getCalcMz() {
    vectord ret = new vectord(msparserPINVOKE.ms_ms1quant_charge_state_getCalcMz__SWIG_0(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Returns the whole index table; the uint overload below returns a single entry by position.
  /// </summary>
  public vectori getIdx2Comp() {
    vectori ret = new vectori(msparserPINVOKE.ms_ms1quant_charge_state_getIdx2Comp__SWIG_0(swigCPtr), false);
    return ret;
  }

  public int getIdx2Comp(uint index) {
    int ret = msparserPINVOKE.ms_ms1quant_charge_state_getIdx2Comp__SWIG_1(swigCPtr, index);
    return ret;
  }

  /// <summary>
  /// The map comes back as an opaque pointer type with no members of its own and is not owned by
  /// the wrapper; the parameterless overload leaves the file choice to the native side.
  /// </summary>
  public SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t getBucketAreas(int file_index) {
    SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t ret = new SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t(msparserPINVOKE.ms_ms1quant_charge_state_getBucketAreas__SWIG_0(swigCPtr, file_index), false);
    return ret;
  }

  public SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t getBucketAreas() {
    SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t ret = new SWIGTYPE_p_std__mapT_int_double_std__lessT_int_t_t(msparserPINVOKE.ms_ms1quant_charge_state_getBucketAreas__SWIG_1(swigCPtr), false);
    return ret;
  }

}

/// <summary>
/// Represents one quantitation match: its key, peptide strings, XIC scan range, components, peptide
/// ratios, charge-state data and per-hit ratio flags, each reached through the native object.
/// </summary>
public class ms_ms1quant_match : ms_handle {
  /// <summary>
  /// Pointer typed for this class, kept apart from the upcast pointer held by the base.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// As in ms_ms1quant_charge_state, the base receives the upcast pointer and this class keeps the
  /// original one.
  /// </summary>
  internal ms_ms1quant_match(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_match_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_match obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership by the same steps as ms_ms1quant_charge_state.swigRelease: it throws if
  /// not owned, clears the flag, disposes without deleting and returns the live pointer.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms1quant_match obj) {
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
  /// Deletes the native match only when owned, then zeroes the handle so that repeated calls are
  /// harmless.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_match(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The members cross to native code as their ordinal ints through casts: CHARGETYPE_ORIGINAL is 0
  /// and CHARGETYPE_ALL is 1. Reordering or inserting members would change the numbers sent and
  /// received.
  /// </summary>
  public enum chargeType {
    CHARGETYPE_ORIGINAL,
    CHARGETYPE_ALL
  }

  /// <summary>
  /// Static, so it needs no native instance; the enum is cast to int before the call.
  /// </summary>
  public static string getXmlCode(chargeType code) {
    string ret = msparserPINVOKE.ms_ms1quant_match_getXmlCode((int)code);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to chargeType without any check, so a value outside 0 and 1
  /// yields an undefined enum value rather than an error here.
  /// </summary>
  public static chargeType getCodeFromXml(string text) {
    chargeType ret = (chargeType)msparserPINVOKE.ms_ms1quant_match_getCodeFromXml(text);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_match() : this(msparserPINVOKE.new_ms_ms1quant_match__SWIG_0(), true) {
  }

  /// <summary>
  /// Builds a new owned native match from an opaque body pointer, with errors from the native side
  /// rethrown.
  /// </summary>
  public ms_ms1quant_match(SWIGTYPE_p_quasanix__ms_ms1quant_match_body body) : this(msparserPINVOKE.new_ms_ms1quant_match__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_match_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The returned key owns its native object (true) and frees it on its own Dispose, apart from
  /// this match.
  /// </summary>
  public ms_peptide_quant_key getKey() {
    ms_peptide_quant_key ret = new ms_peptide_quant_key(msparserPINVOKE.ms_ms1quant_match_getKey(swigCPtr), true);
    return ret;
  }

  public bool hasIdentifiedComponent() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_hasIdentifiedComponent(swigCPtr);
    return ret;
  }

  public bool allComponentsIdentified() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_allComponentsIdentified(swigCPtr);
    return ret;
  }

  public string getPeptideString() {
    string ret = msparserPINVOKE.ms_ms1quant_match_getPeptideString(swigCPtr);
    return ret;
  }

  public string getVarMods() {
    string ret = msparserPINVOKE.ms_ms1quant_match_getVarMods(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The first and last XIC scan ids are stored independently; neither setter checks the other, so
  /// first can be set above last.
  /// </summary>
  public int getFirstXicScanId() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getFirstXicScanId(swigCPtr);
    return ret;
  }

  public void setFirstXicScanId(int value) {
    msparserPINVOKE.ms_ms1quant_match_setFirstXicScanId(swigCPtr, value);
  }

  public int getLastXicScanId() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getLastXicScanId(swigCPtr);
    return ret;
  }

  public void setLastXicScanId(int value) {
    msparserPINVOKE.ms_ms1quant_match_setLastXicScanId(swigCPtr, value);
  }

  public double getDisplayIntensity() {
    double ret = msparserPINVOKE.ms_ms1quant_match_getDisplayIntensity(swigCPtr);
    return ret;
  }

  public void setDisplayIntensity(double value) {
    msparserPINVOKE.ms_ms1quant_match_setDisplayIntensity(swigCPtr, value);
  }

  public int getChargeState() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getChargeState(swigCPtr);
    return ret;
  }

  public chargeType getChargeType() {
    chargeType ret = (chargeType)msparserPINVOKE.ms_ms1quant_match_getChargeType(swigCPtr);
    return ret;
  }

  public string getLabelFreeVarMods() {
    string ret = msparserPINVOKE.ms_ms1quant_match_getLabelFreeVarMods(swigCPtr);
    return ret;
  }

  public string getReadableLabelFreeVarMods() {
    string ret = msparserPINVOKE.ms_ms1quant_match_getReadableLabelFreeVarMods(swigCPtr);
    return ret;
  }

  public string getConciseLabelFreeVarMods() {
    string ret = msparserPINVOKE.ms_ms1quant_match_getConciseLabelFreeVarMods(swigCPtr);
    return ret;
  }

  public int getDataSourceId() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getDataSourceId(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The three matrix getters return non-owning wrappers, so disposing a returned ms_matrix does
  /// not free the native matrix.
  /// </summary>
  public ms_matrix getCorrectionMatrix() {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_ms1quant_match_getCorrectionMatrix(swigCPtr), false);
    return ret;
  }

  public ms_matrix getPerfectObservedMatrix() {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_ms1quant_match_getPerfectObservedMatrix(swigCPtr), false);
    return ret;
  }

  public ms_matrix getPredictionMatrix() {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_ms1quant_match_getPredictionMatrix(swigCPtr), false);
    return ret;
  }

  public int getNumHits() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getNumHits(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A zero native pointer becomes null, so callers must handle a missing hit; a non-null result is
  /// non-owning.
  /// </summary>
  public ms_protein getHit(int index1) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_getHit(swigCPtr, index1);
    ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
    return ret;
  }

  public int getNumComponents() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getNumComponents(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The index overload wraps the result as owned and has no null or pending-exception check,
  /// unlike the name overload below, which rethrows native errors.
  /// </summary>
  public ms_ms1quant_match_component getComponent(int index) {
    ms_ms1quant_match_component ret = new ms_ms1quant_match_component(msparserPINVOKE.ms_ms1quant_match_getComponent__SWIG_0(swigCPtr, index), true);
    return ret;
  }

  /// <summary>
  /// The name is marshalled as a string, and a native error raised during lookup is rethrown here
  /// instead of being returned as false.
  /// </summary>
  public bool hasComponent(string componentName) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_hasComponent(swigCPtr, componentName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The owned wrapper is built before the pending-exception check, so when the check throws, that
  /// wrapper is dropped without being returned.
  /// </summary>
  public ms_ms1quant_match_component getComponent(string componentName) {
    ms_ms1quant_match_component ret = new ms_ms1quant_match_component(msparserPINVOKE.ms_ms1quant_match_getComponent__SWIG_1(swigCPtr, componentName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Every addCreatedComponent overload returns null for a zero native pointer and otherwise a
  /// non-owning wrapper; the pending-exception check runs after wrapping, so a native error still
  /// throws even when a wrapper was made.
  /// </summary>
  public ms_ms1quant_match_component addCreatedComponent(ms_peptide peptide, ms_quant_component component, int file_index) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addCreatedComponent__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), file_index);
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same as the overload above but without file_index.
  /// </summary>
  public ms_ms1quant_match_component addCreatedComponent(ms_peptide peptide, ms_quant_component component) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addCreatedComponent__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Adds a component by name alone, with no peptide or quant component given.
  /// </summary>
  public ms_ms1quant_match_component addCreatedComponent(string componentName) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addCreatedComponent__SWIG_2(swigCPtr, componentName);
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes an existing component wrapper; a null argument reaches native code as a zero pointer
  /// through getCPtr.
  /// </summary>
  public ms_ms1quant_match_component addCreatedComponent(ms_ms1quant_match_component component) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addCreatedComponent__SWIG_3(swigCPtr, ms_ms1quant_match_component.getCPtr(component));
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Shares the null-on-zero, non-owning result and post-call error check used by
  /// addCreatedComponent.
  /// </summary>
  public ms_ms1quant_match_component addComponent(ms_ms1quant_match_component component) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addComponent(swigCPtr, ms_ms1quant_match_component.getCPtr(component));
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The bool comes from the native call; native errors are rethrown instead of being folded into
  /// false.
  /// </summary>
  public bool removeComponent(string componentName) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_removeComponent(swigCPtr, componentName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Mirrors addCreatedComponent's peptide overloads, returning null or a non-owning wrapper, and
  /// rethrows native errors.
  /// </summary>
  public ms_ms1quant_match_component addIdentifiedComponent(ms_peptide peptide, ms_quant_component component, int file_index) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addIdentifiedComponent__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), file_index);
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_match_component addIdentifiedComponent(ms_peptide peptide, ms_quant_component component) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_addIdentifiedComponent__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    ms_ms1quant_match_component ret = (cPtr == IntPtr.Zero) ? null : new ms_ms1quant_match_component(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getNumPeptideRatios() {
    int ret = msparserPINVOKE.ms_ms1quant_match_getNumPeptideRatios(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Peptide ratios come back as owned wrappers (true), unlike components added through the add
  /// methods.
  /// </summary>
  public ms_ms1quant_match_ratio getPeptideRatio(int index) {
    ms_ms1quant_match_ratio ret = new ms_ms1quant_match_ratio(msparserPINVOKE.ms_ms1quant_match_getPeptideRatio__SWIG_0(swigCPtr, index), true);
    return ret;
  }

  public bool hasPeptideRatio(string ratioName) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_hasPeptideRatio(swigCPtr, ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_match_ratio getPeptideRatio(string ratioName) {
    ms_ms1quant_match_ratio ret = new ms_ms1quant_match_ratio(msparserPINVOKE.ms_ms1quant_match_getPeptideRatio__SWIG_1(swigCPtr, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The ratio is passed by handle, so a null ratio reaches native code as a zero pointer; any
  /// error it raises is rethrown.
  /// </summary>
  public void setPeptideRatio(string ratioName, ms_ms1quant_match_ratio ratio) {
    msparserPINVOKE.ms_ms1quant_match_setPeptideRatio(swigCPtr, ratioName, ms_ms1quant_match_ratio.getCPtr(ratio));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns an owned ms_ms1quant_charge_state whose Dispose deletes its own native object.
  /// </summary>
  public ms_ms1quant_charge_state getChargeStateData() {
    ms_ms1quant_charge_state ret = new ms_ms1quant_charge_state(msparserPINVOKE.ms_ms1quant_match_getChargeStateData(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Passes the wrapper's handle through getCPtr; a null csData becomes a zero pointer.
  /// </summary>
  public void setChargeStateData(ms_ms1quant_charge_state csData) {
    msparserPINVOKE.ms_ms1quant_match_setChargeStateData(swigCPtr, ms_ms1quant_charge_state.getCPtr(csData));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The three flag queries and their setters address one hit ratio by ratioName, hitId and
  /// memberNumber together; each call rethrows native errors.
  /// </summary>
  public bool isHitRatioOutlier(string ratioName, int hitId, int memberNumber) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_isHitRatioOutlier(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isHitRatioUsedForAverage(string ratioName, int hitId, int memberNumber) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_isHitRatioUsedForAverage(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isHitRatioExcluded(string ratioName, int hitId, int memberNumber) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_isHitRatioExcluded(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// setHitRatioExcluded and clearHitRatioExcluded act on the same ratioName, hitId and
  /// memberNumber key that isHitRatioExcluded reads.
  /// </summary>
  public void setHitRatioExcluded(string ratioName, int hitId, int memberNumber) {
    msparserPINVOKE.ms_ms1quant_match_setHitRatioExcluded(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearHitRatioExcluded(string ratioName, int hitId, int memberNumber) {
    msparserPINVOKE.ms_ms1quant_match_clearHitRatioExcluded(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The outlier flag is set and cleared through its own pair of calls, apart from the excluded
  /// flag, and isHitRatioOutlier reads it back.
  /// </summary>
  public void setHitRatioOutlier(string ratioName, int hitId, int memberNumber) {
    msparserPINVOKE.ms_ms1quant_match_setHitRatioOutlier(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearHitRatioOutlier(string ratioName, int hitId, int memberNumber) {
    msparserPINVOKE.ms_ms1quant_match_clearHitRatioOutlier(swigCPtr, ratioName, hitId, memberNumber);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

/*
 * Wraps a native ms_quant_method object so that managed code can read and edit it through
 * msparserPINVOKE, and every call passes the stored handle swigCPtr. Modification groups,
 * components, report ratios, exclusions and sequences are lists on the native side, reached
 * through count, clear, append, lookup, update and delete calls. Single optional settings follow a
 * have, get or is, set and drop pattern. Wrappers returned by lookups never own their native
 * objects. The ownership flag decides whether Dispose deletes the native object and whether
 * swigRelease may hand the object over to a caller.
 */
namespace quasanix.msparser
{
/// <summary>
/// Implements ms_xml_IValidatable by forwarding getSchemaType, validateShallow and validateDeep to
/// native code. The base constructor receives the pointer converted by ms_quant_method_SWIGUpcast,
/// while this class keeps the unconverted pointer for its own calls.
/// </summary>
public class ms_quant_method : ms_xml_IValidatable
{
  //! enum ms_quant_method::METHOD_COMPATIBLE
  public enum METHOD_COMPATIBLE
  {
/// <summary>
/// Members run from 0 to 13 without gaps. isMethodCompatible returns a plain int rather than this
/// type, so a caller that compares the two needs a cast.
/// </summary>
COMPATIBLE = 0,
COMPATIBLE_DIFF_PROTOCOL = 1,
COMPATIBLE_DIFF_NUM_COMPONENTS = 2,
COMPATIBLE_MISSING_COMPONENT = 3,
COMPATIBLE_DIFF_NUM_MOD_GROUPS = 4,
COMPATIBLE_MISSING_MOD_GROUP = 5,
COMPATIBLE_DIFF_NUM_LOCAL_MODS = 6,
COMPATIBLE_DIFF_LOCAL_MOD = 7,
COMPATIBLE_DIFF_NUM_MODS = 8,
COMPATIBLE_MISSING_MOD = 9,
COMPATIBLE_MISSING_INTEGRATION = 10,
COMPATIBLE_MISSING_INTEGRATION_PARAM = 11,
COMPATIBLE_DIFF_INTEGRATION_PARAM = 12,
COMPATIBLE_DIFF_NUM_ISOTOPES = 13
  }

  /// <summary>
  /// Handle passed to every native call in this class. Dispose replaces it with a zero handle, so
  /// any call made after disposal passes IntPtr.Zero to the native side.
  /// </summary>
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// Pairing the pointer with this wrapper in a HandleRef keeps the wrapper reachable for the whole
  /// of each native call that takes it. When cMemoryOwn is true, Dispose later deletes the native
  /// object.
  /// </summary>
  internal ms_quant_method(System.IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_method_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  /// <summary>
  /// Other wrappers use this to pass the object to native calls. A null argument becomes a zero
  /// handle instead of throwing, so null reaches the native side as a zero pointer.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_method obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Moves ownership of the native object out of the wrapper. For example, releasing a wrapper
  /// built with cMemoryOwn true returns its pointer and leaves the wrapper holding a zero handle,
  /// and the caller must then free the object. A wrapper returned by a lookup here was built with
  /// ownership false, so releasing it throws. A null argument yields a zero handle.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_method obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      // Saved first because Dispose replaces swigCPtr with a zero handle.
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      // Cleared before Dispose so that Dispose zeroes the handle without deleting the native
      // object now owned by the caller.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
    }
  }

  /// <summary>
  /// Locks on the wrapper so that two concurrent calls cannot both delete the object. The native
  /// delete runs only when the wrapper owns the object, and the flag is cleared first. The handle
  /// is then zeroed so that a second call skips the native part, while base.Dispose runs on every
  /// call.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != System.IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_method(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a new native object owned by this wrapper, so disposing the wrapper deletes it.
  /// </summary>
  public ms_quant_method() : this(msparserPINVOKE.new_ms_quant_method__SWIG_0(), true) {
  }

  /// <summary>
  /// Builds an owned native copy of src; a null src arrives as a zero pointer. An error recorded on
  /// the native side during the copy is rethrown here, after the wrapper itself has been
  /// constructed.
  /// </summary>
  public ms_quant_method(ms_quant_method src) : this(msparserPINVOKE.new_ms_quant_method__SWIG_1(ms_quant_method.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_method_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Copies right into the existing native object, whereas the copy constructor creates a new one.
  /// No pending-exception check follows this call, unlike the copy constructor.
  /// </summary>
  public void copyFrom(ms_quant_method right) {
    msparserPINVOKE.ms_quant_method_copyFrom(swigCPtr, ms_quant_method.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Passes the schema object's handle along with this one and returns the native result string
  /// unchanged. The shallow and deep forms differ here only in which native function they call.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_method_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_method_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// This count and every call through deleteModificationGroupByName act on the same collection
  /// held on the native side.
  /// </summary>
  public int getNumberOfModificationGroups() {
    int ret = msparserPINVOKE.ms_quant_method_getNumberOfModificationGroups(swigCPtr);
    return ret;
  }

  public void clearModificationGroups() {
    msparserPINVOKE.ms_quant_method_clearModificationGroups(swigCPtr);
  }

  /// <summary>
  /// Only the item's handle crosses over, and this wrapper keeps no reference to item. A null item
  /// becomes a zero handle.
  /// </summary>
  public void appendModificationGroup(ms_quant_modgroup item) {
    msparserPINVOKE.ms_quant_method_appendModificationGroup(swigCPtr, ms_quant_modgroup.getCPtr(item));
  }

  /// <summary>
  /// Returns null when the native call yields a zero pointer. Otherwise the wrapper is built with
  /// ownership false, so disposing it never deletes the native group.
  /// </summary>
  public ms_quant_modgroup getModificationGroupByNumber(int idx) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getModificationGroupByNumber(swigCPtr, idx);
    ms_quant_modgroup ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_modgroup(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Same null and ownership rules as the index lookup, keyed by name instead.
  /// </summary>
  public ms_quant_modgroup getModificationGroupByName(string name) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getModificationGroupByName(swigCPtr, name);
    ms_quant_modgroup ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_modgroup(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Passes the native bool result through unchanged. Update and delete for components, ratios,
  /// exclusions and sequences have the same form.
  /// </summary>
  public bool updateModificationGroupByNumber(int idx, ms_quant_modgroup modgroup) {
    bool ret = msparserPINVOKE.ms_quant_method_updateModificationGroupByNumber(swigCPtr, idx, ms_quant_modgroup.getCPtr(modgroup));
    return ret;
  }

  public bool updateModificationGroupByName(string name, ms_quant_modgroup modgroup) {
    bool ret = msparserPINVOKE.ms_quant_method_updateModificationGroupByName(swigCPtr, name, ms_quant_modgroup.getCPtr(modgroup));
    return ret;
  }

  public bool deleteModificationGroupByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteModificationGroupByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteModificationGroupByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteModificationGroupByName(swigCPtr, name);
    return ret;
  }

  /// <summary>
  /// Reads the schema type of the modification-group element from native code, like the other
  /// SchemaType getters.
  /// </summary>
  public string getModificationGroupSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getModificationGroupSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Fills the caller-supplied native vector instead of returning a value, then rethrows any
  /// exception the native side recorded during the call. The vector is an opaque handle type with
  /// no accessors in this class.
  /// </summary>
  public void getLocalModifications(SWIGTYPE_p_std__vectorT_quasanix__ms_quant_localdef_const_p_t localDefVector) {
    msparserPINVOKE.ms_quant_method_getLocalModifications(swigCPtr, SWIGTYPE_p_std__vectorT_quasanix__ms_quant_localdef_const_p_t.getCPtr(localDefVector));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Components use the same list pattern as modification groups, with the same
  /// null-on-zero-pointer and non-owning rules for lookups.
  /// </summary>
  public int getNumberOfComponents() {
    int ret = msparserPINVOKE.ms_quant_method_getNumberOfComponents(swigCPtr);
    return ret;
  }

  public void clearComponents() {
    msparserPINVOKE.ms_quant_method_clearComponents(swigCPtr);
  }

  public void appendComponent(ms_quant_component item) {
    msparserPINVOKE.ms_quant_method_appendComponent(swigCPtr, ms_quant_component.getCPtr(item));
  }

  /// <summary>
  /// Returns null on a zero pointer; otherwise the wrapper does not own the native component.
  /// </summary>
  public ms_quant_component getComponentByNumber(int idx) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getComponentByNumber(swigCPtr, idx);
    ms_quant_component ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_component(cPtr, false);
    return ret;
  }

  public ms_quant_component getComponentByName(string name) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getComponentByName(swigCPtr, name);
    ms_quant_component ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_component(cPtr, false);
    return ret;
  }

  public bool updateComponentByNumber(int idx, ms_quant_component comp) {
    bool ret = msparserPINVOKE.ms_quant_method_updateComponentByNumber(swigCPtr, idx, ms_quant_component.getCPtr(comp));
    return ret;
  }

  public bool updateComponentByName(string name, ms_quant_component comp) {
    bool ret = msparserPINVOKE.ms_quant_method_updateComponentByName(swigCPtr, name, ms_quant_component.getCPtr(comp));
    return ret;
  }

  public bool deleteComponentByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteComponentByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteComponentByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteComponentByName(swigCPtr, name);
    return ret;
  }

  public string getComponentSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getComponentSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Report ratios use the same list pattern, and each one is passed and returned as an
  /// ms_quant_ratio wrapper.
  /// </summary>
  public int getNumberOfReportRatios() {
    int ret = msparserPINVOKE.ms_quant_method_getNumberOfReportRatios(swigCPtr);
    return ret;
  }

  public void clearReportRatios() {
    msparserPINVOKE.ms_quant_method_clearReportRatios(swigCPtr);
  }

  public void appendReportRatio(ms_quant_ratio ratio) {
    msparserPINVOKE.ms_quant_method_appendReportRatio(swigCPtr, ms_quant_ratio.getCPtr(ratio));
  }

  /// <summary>
  /// Same null and non-owning rules as the other lookups.
  /// </summary>
  public ms_quant_ratio getReportRatioByNumber(int idx) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getReportRatioByNumber(swigCPtr, idx);
    ms_quant_ratio ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_ratio(cPtr, false);
    return ret;
  }

  public ms_quant_ratio getReportRatioByName(string name) {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getReportRatioByName(swigCPtr, name);
    ms_quant_ratio ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_ratio(cPtr, false);
    return ret;
  }

  public bool updateReportRatioByNumber(int idx, ms_quant_ratio ratio) {
    bool ret = msparserPINVOKE.ms_quant_method_updateReportRatioByNumber(swigCPtr, idx, ms_quant_ratio.getCPtr(ratio));
    return ret;
  }

  public bool updateReportRatioByName(string name, ms_quant_ratio ratio) {
    bool ret = msparserPINVOKE.ms_quant_method_updateReportRatioByName(swigCPtr, name, ms_quant_ratio.getCPtr(ratio));
    return ret;
  }

  public bool deleteReportRatioByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteReportRatioByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteReportRatioByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteReportRatioByName(swigCPtr, name);
    return ret;
  }

  public string getReportRatioSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getReportRatioSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Exclusions are plain strings, so lookups return string values instead of non-owning wrappers,
  /// and there is no lookup by name.
  /// </summary>
  public int getNumberOfExclusions() {
    int ret = msparserPINVOKE.ms_quant_method_getNumberOfExclusions(swigCPtr);
    return ret;
  }

  public void clearExclusions() {
    msparserPINVOKE.ms_quant_method_clearExclusions(swigCPtr);
  }

  public void appendExclusion(string exclusion) {
    msparserPINVOKE.ms_quant_method_appendExclusion(swigCPtr, exclusion);
  }

  /// <summary>
  /// Marshals the native text into a new managed string on each call, so later edits to the list do
  /// not change a string already returned.
  /// </summary>
  public string getExclusion(int idx) {
    string ret = msparserPINVOKE.ms_quant_method_getExclusion(swigCPtr, idx);
    return ret;
  }

  public bool updateExclusion(int idx, string exclusion) {
    bool ret = msparserPINVOKE.ms_quant_method_updateExclusion(swigCPtr, idx, exclusion);
    return ret;
  }

  public bool deleteExclusion(int idx) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteExclusion(swigCPtr, idx);
    return ret;
  }

  public string getExclusionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getExclusionSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Sequences use the same string-list pattern as exclusions: index-only access and bool results
  /// from update and delete.
  /// </summary>
  public int getNumberOfSeqs() {
    int ret = msparserPINVOKE.ms_quant_method_getNumberOfSeqs(swigCPtr);
    return ret;
  }

  public void clearSeqs() {
    msparserPINVOKE.ms_quant_method_clearSeqs(swigCPtr);
  }

  public void appendSeq(string seq) {
    msparserPINVOKE.ms_quant_method_appendSeq(swigCPtr, seq);
  }

  public string getSeq(int idx) {
    string ret = msparserPINVOKE.ms_quant_method_getSeq(swigCPtr, idx);
    return ret;
  }

  public bool updateSeq(int idx, string seq) {
    bool ret = msparserPINVOKE.ms_quant_method_updateSeq(swigCPtr, idx, seq);
    return ret;
  }

  public bool deleteSeq(int idx) {
    bool ret = msparserPINVOKE.ms_quant_method_deleteSeq(swigCPtr, idx);
    return ret;
  }

  public string getSeqSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getSeqSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// From here on, optional settings share one pattern: have reports whether a value is present,
  /// get or is reads it, set stores one, and drop removes it. A read made without checking have
  /// returns whatever the native side gives.
  /// </summary>
  public bool haveComp() {
    bool ret = msparserPINVOKE.ms_quant_method_haveComp(swigCPtr);
    return ret;
  }

  public string getComp() {
    string ret = msparserPINVOKE.ms_quant_method_getComp(swigCPtr);
    return ret;
  }

  public void setComp(string value) {
    msparserPINVOKE.ms_quant_method_setComp(swigCPtr, value);
  }

  public void dropComp() {
    msparserPINVOKE.ms_quant_method_dropComp(swigCPtr);
  }

  public string getCompSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getCompSchemaType(swigCPtr);
    return ret;
  }

  public bool haveQuality() {
    bool ret = msparserPINVOKE.ms_quant_method_haveQuality(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns null on a zero pointer and otherwise a non-owning wrapper, like the list lookups.
  /// getIntegration, getOutliers, getNormalisation and getProtocol do the same.
  /// </summary>
  public ms_quant_quality getQuality() {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getQuality(swigCPtr);
    ms_quant_quality ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_quality(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Only the handle is passed; a null quality becomes a zero handle.
  /// </summary>
  public void setQuality(ms_quant_quality quality) {
    msparserPINVOKE.ms_quant_method_setQuality(swigCPtr, ms_quant_quality.getCPtr(quality));
  }

  public void dropQuality() {
    msparserPINVOKE.ms_quant_method_dropQuality(swigCPtr);
  }

  public string getQualitySchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getQualitySchemaType(swigCPtr);
    return ret;
  }

  public bool haveIntegration() {
    bool ret = msparserPINVOKE.ms_quant_method_haveIntegration(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Null on a zero pointer, otherwise a non-owning wrapper.
  /// </summary>
  public ms_quant_integration getIntegration() {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getIntegration(swigCPtr);
    ms_quant_integration ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_integration(cPtr, false);
    return ret;
  }

  /// <summary>
  /// A null integration becomes a zero handle.
  /// </summary>
  public void setIntegration(ms_quant_integration integration) {
    msparserPINVOKE.ms_quant_method_setIntegration(swigCPtr, ms_quant_integration.getCPtr(integration));
  }

  public void dropIntegration() {
    msparserPINVOKE.ms_quant_method_dropIntegration(swigCPtr);
  }

  public string getIntegrationSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getIntegrationSchemaType(swigCPtr);
    return ret;
  }

  public bool haveOutliers() {
    bool ret = msparserPINVOKE.ms_quant_method_haveOutliers(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Null on a zero pointer, otherwise a non-owning wrapper.
  /// </summary>
  public ms_quant_outliers getOutliers() {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getOutliers(swigCPtr);
    ms_quant_outliers ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_outliers(cPtr, false);
    return ret;
  }

  public void setOutliers(ms_quant_outliers outliers) {
    msparserPINVOKE.ms_quant_method_setOutliers(swigCPtr, ms_quant_outliers.getCPtr(outliers));
  }

  public void dropOutliers() {
    msparserPINVOKE.ms_quant_method_dropOutliers(swigCPtr);
  }

  public string getOutliersSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getOutliersSchemaType(swigCPtr);
    return ret;
  }

  public bool haveNormalisation() {
    bool ret = msparserPINVOKE.ms_quant_method_haveNormalisation(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Null on a zero pointer, otherwise a non-owning wrapper.
  /// </summary>
  public ms_quant_normalisation getNormalisation() {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getNormalisation(swigCPtr);
    ms_quant_normalisation ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_normalisation(cPtr, false);
    return ret;
  }

  public void setNormalisation(ms_quant_normalisation normalisation) {
    msparserPINVOKE.ms_quant_method_setNormalisation(swigCPtr, ms_quant_normalisation.getCPtr(normalisation));
  }

  public void dropNormalisation() {
    msparserPINVOKE.ms_quant_method_dropNormalisation(swigCPtr);
  }

  public string getNormalisationSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getNormalisationSchemaType(swigCPtr);
    return ret;
  }

  public bool haveProtocol() {
    bool ret = msparserPINVOKE.ms_quant_method_haveProtocol(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Null on a zero pointer, otherwise a non-owning wrapper.
  /// </summary>
  public ms_quant_protocol getProtocol() {
    System.IntPtr cPtr = msparserPINVOKE.ms_quant_method_getProtocol(swigCPtr);
    ms_quant_protocol ret = (cPtr == System.IntPtr.Zero) ? null : new ms_quant_protocol(cPtr, false);
    return ret;
  }

  public void setProtocol(ms_quant_protocol protocol) {
    msparserPINVOKE.ms_quant_method_setProtocol(swigCPtr, ms_quant_protocol.getCPtr(protocol));
  }

  public void dropProtocol() {
    msparserPINVOKE.ms_quant_method_dropProtocol(swigCPtr);
  }

  public string getProtocolSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getProtocolSchemaType(swigCPtr);
    return ret;
  }

  public bool haveName() {
    bool ret = msparserPINVOKE.ms_quant_method_haveName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the name as a managed string. haveName reports whether one is set, which the string
  /// alone does not show.
  /// </summary>
  public string getName() {
    string ret = msparserPINVOKE.ms_quant_method_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_quant_method_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_quant_method_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveDescription() {
    bool ret = msparserPINVOKE.ms_quant_method_haveDescription(swigCPtr);
    return ret;
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_quant_method_getDescription(swigCPtr);
    return ret;
  }

  public void setDescription(string value) {
    msparserPINVOKE.ms_quant_method_setDescription(swigCPtr, value);
  }

  public void dropDescription() {
    msparserPINVOKE.ms_quant_method_dropDescription(swigCPtr);
  }

  public string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Boolean settings are read through is rather than get. The bool carries no presence flag, so
  /// haveConstrainSearch is what reports whether a value is set.
  /// </summary>
  public bool haveConstrainSearch() {
    bool ret = msparserPINVOKE.ms_quant_method_haveConstrainSearch(swigCPtr);
    return ret;
  }

  public bool isConstrainSearch() {
    bool ret = msparserPINVOKE.ms_quant_method_isConstrainSearch(swigCPtr);
    return ret;
  }

  public void setConstrainSearch(bool value) {
    msparserPINVOKE.ms_quant_method_setConstrainSearch(swigCPtr, value);
  }

  public void dropConstrainSearch() {
    msparserPINVOKE.ms_quant_method_dropConstrainSearch(swigCPtr);
  }

  public string getConstrainSearchSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getConstrainSearchSchemaType(swigCPtr);
    return ret;
  }

  public bool haveProteinRatioType() {
    bool ret = msparserPINVOKE.ms_quant_method_haveProteinRatioType(swigCPtr);
    return ret;
  }

  public string getProteinRatioType() {
    string ret = msparserPINVOKE.ms_quant_method_getProteinRatioType(swigCPtr);
    return ret;
  }

  public void setProteinRatioType(string value) {
    msparserPINVOKE.ms_quant_method_setProteinRatioType(swigCPtr, value);
  }

  public void dropProteinRatioType() {
    msparserPINVOKE.ms_quant_method_dropProteinRatioType(swigCPtr);
  }

  public string getProteinRatioTypeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getProteinRatioTypeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveReportDetail() {
    bool ret = msparserPINVOKE.ms_quant_method_haveReportDetail(swigCPtr);
    return ret;
  }

  /// <summary>
  /// As with ConstrainSearch, use haveReportDetail to tell whether this value is set.
  /// </summary>
  public bool isReportDetail() {
    bool ret = msparserPINVOKE.ms_quant_method_isReportDetail(swigCPtr);
    return ret;
  }

  public void setReportDetail(bool value) {
    msparserPINVOKE.ms_quant_method_setReportDetail(swigCPtr, value);
  }

  public void dropReportDetail() {
    msparserPINVOKE.ms_quant_method_dropReportDetail(swigCPtr);
  }

  public string getReportDetailSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getReportDetailSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMinNumPeptides() {
    bool ret = msparserPINVOKE.ms_quant_method_haveMinNumPeptides(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returned as a plain int with no presence flag; haveMinNumPeptides reports whether a value is
  /// set.
  /// </summary>
  public int getMinNumPeptides() {
    int ret = msparserPINVOKE.ms_quant_method_getMinNumPeptides(swigCPtr);
    return ret;
  }

  public void setMinNumPeptides(int value) {
    msparserPINVOKE.ms_quant_method_setMinNumPeptides(swigCPtr, value);
  }

  public void dropMinNumPeptides() {
    msparserPINVOKE.ms_quant_method_dropMinNumPeptides(swigCPtr);
  }

  public string getMinNumPeptidesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getMinNumPeptidesSchemaType(swigCPtr);
    return ret;
  }

  public bool haveProtScoreType() {
    bool ret = msparserPINVOKE.ms_quant_method_haveProtScoreType(swigCPtr);
    return ret;
  }

  public string getProtScoreType() {
    string ret = msparserPINVOKE.ms_quant_method_getProtScoreType(swigCPtr);
    return ret;
  }

  public void setProtScoreType(string value) {
    msparserPINVOKE.ms_quant_method_setProtScoreType(swigCPtr, value);
  }

  public void dropProtScoreType() {
    msparserPINVOKE.ms_quant_method_dropProtScoreType(swigCPtr);
  }

  public string getProtScoreTypeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getProtScoreTypeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSigThresholdValue() {
    bool ret = msparserPINVOKE.ms_quant_method_haveSigThresholdValue(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Held as a string rather than a number, so this class does no parsing or range checking.
  /// </summary>
  public string getSigThresholdValue() {
    string ret = msparserPINVOKE.ms_quant_method_getSigThresholdValue(swigCPtr);
    return ret;
  }

  public void setSigThresholdValue(string value) {
    msparserPINVOKE.ms_quant_method_setSigThresholdValue(swigCPtr, value);
  }

  public void dropSigThresholdValue() {
    msparserPINVOKE.ms_quant_method_dropSigThresholdValue(swigCPtr);
  }

  public string getSigThresholdValueSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getSigThresholdValueSchemaType(swigCPtr);
    return ret;
  }

  public bool haveShowSubSets() {
    bool ret = msparserPINVOKE.ms_quant_method_haveShowSubSets(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Also held as a string; this class does no conversion.
  /// </summary>
  public string getShowSubSets() {
    string ret = msparserPINVOKE.ms_quant_method_getShowSubSets(swigCPtr);
    return ret;
  }

  public void setShowSubSets(string value) {
    msparserPINVOKE.ms_quant_method_setShowSubSets(swigCPtr, value);
  }

  public void dropShowSubSets() {
    msparserPINVOKE.ms_quant_method_dropShowSubSets(swigCPtr);
  }

  public string getShowSubSetsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getShowSubSetsSchemaType(swigCPtr);
    return ret;
  }

  public bool haveRequireBoldRed() {
    bool ret = msparserPINVOKE.ms_quant_method_haveRequireBoldRed(swigCPtr);
    return ret;
  }

  /// <summary>
  /// As with the other bool settings, use haveRequireBoldRed to tell whether this value is set.
  /// </summary>
  public bool isRequireBoldRed() {
    bool ret = msparserPINVOKE.ms_quant_method_isRequireBoldRed(swigCPtr);
    return ret;
  }

  public void setRequireBoldRed(bool value) {
    msparserPINVOKE.ms_quant_method_setRequireBoldRed(swigCPtr, value);
  }

  public void dropRequireBoldRed() {
    msparserPINVOKE.ms_quant_method_dropRequireBoldRed(swigCPtr);
  }

  public string getRequireBoldRedSchemaType() {
    string ret = msparserPINVOKE.ms_quant_method_getRequireBoldRedSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Compares this method with other on the native side, returning an int and writing a text result
  /// to OUTPUT. Any exception recorded natively is rethrown only after the out parameter has been
  /// assigned. A null other is passed as a zero handle.
  /// </summary>
  public int isMethodCompatible(ms_quant_method other, out string OUTPUT) {
    int ret = msparserPINVOKE.ms_quant_method_isMethodCompatible(swigCPtr, ms_quant_method.getCPtr(other), out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }
}
}

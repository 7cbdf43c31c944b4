/*
 * Wraps a native specificity record, holding a handle and an ownership flag and forwarding every
 * operation to msparserPINVOKE. Besides single optional values it manages two indexed lists of
 * ms_umod_neutralloss records, neutral losses and peptide neutral losses, through count, clear,
 * append, get, update and delete calls. Items read from those lists come back as non-owning
 * wrappers, so their lifetime is tied to the native storage, not to the returned .NET object. The
 * type is a root of its wrapper hierarchy, so it implements IDisposable itself and also has a
 * finalizer.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_umod_specificity : IDisposable {
  /// <summary>
  /// Native pointer for this record; it is replaced by a zero handle once disposed, after which
  /// every forwarded call passes a null pointer.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when disposing this wrapper must delete the native object; protected so subclasses and
  /// swigRelease can hand ownership off.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_umod_specificity(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_specificity obj) {
    // Null maps to a zero handle so callers need no null check before passing an argument to
    // native code.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership out: throws for a non-owning wrapper, otherwise clears the flag so Dispose
  /// only zeroes the handle, then returns the still-valid pointer.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_specificity obj) {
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
  /// Finalizer path, used only when Dispose was never called; an owning wrapper still frees its
  /// native object here.
  /// </summary>
  ~ms_umod_specificity() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // After an explicit Dispose the finalizer has nothing left to do, so it is skipped.
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock keeps Dispose and the finalizer, or two callers, from deleting the same native
    // object twice.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_specificity(swigCPtr);
        }
        // Zero handle marks the wrapper as disposed so later calls to Dispose do nothing.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_umod_specificity() : this(msparserPINVOKE.new_ms_umod_specificity__SWIG_0(), true) {
  }

  /// <summary>
  /// Copy constructor; any native failure during the copy is rethrown through the pending-exception
  /// check.
  /// </summary>
  public ms_umod_specificity(ms_umod_specificity src) : this(msparserPINVOKE.new_ms_umod_specificity__SWIG_1(ms_umod_specificity.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_umod_specificity(ms_quant_specificity src, ms_umod_configfile umodFile) : this(msparserPINVOKE.new_ms_umod_specificity__SWIG_2(ms_quant_specificity.getCPtr(src), ms_umod_configfile.getCPtr(umodFile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public  void defaultValues() {
    msparserPINVOKE.ms_umod_specificity_defaultValues(swigCPtr);
  }

  public  void copyFrom(ms_umod_specificity right) {
    msparserPINVOKE.ms_umod_specificity_copyFrom__SWIG_0(swigCPtr, ms_umod_specificity.getCPtr(right));
  }

  public  void copyFrom(ms_quant_specificity right, ms_umod_configfile umodFile) {
    msparserPINVOKE.ms_umod_specificity_copyFrom__SWIG_1(swigCPtr, ms_quant_specificity.getCPtr(right), ms_umod_configfile.getCPtr(umodFile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Virtual so subclasses can supply their own schema type and validation; the strings are
  /// returned exactly as native code produced them.
  /// </summary>
  public virtual string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getSchemaType(swigCPtr);
    return ret;
  }

  public virtual string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_specificity_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public virtual string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_specificity_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// The count comes straight from native code on each call; nothing is cached here, so it reflects
  /// any earlier clear, append or delete.
  /// </summary>
  public  int getNumberOfNeutralLosses() {
    int ret = msparserPINVOKE.ms_umod_specificity_getNumberOfNeutralLosses(swigCPtr);
    return ret;
  }

  public  void clearNeutralLosses() {
    msparserPINVOKE.ms_umod_specificity_clearNeutralLosses(swigCPtr);
  }

  public  void appendNeutralLoss(ms_umod_neutralloss nl) {
    // Only the handle of nl is passed; passing null sends a null pointer to native code.
    msparserPINVOKE.ms_umod_specificity_appendNeutralLoss(swigCPtr, ms_umod_neutralloss.getCPtr(nl));
  }

  /// <summary>
  /// A zero pointer from native code becomes null. Otherwise the wrapper is created with ownership
  /// false, so disposing it never deletes the list entry, and it holds no reference to this
  /// specificity.
  /// </summary>
  public  ms_umod_neutralloss getNeutralLoss(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_specificity_getNeutralLoss(swigCPtr, idx);
    ms_umod_neutralloss ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_neutralloss(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool result of native code is returned unchanged; no index check happens on this side.
  /// </summary>
  public  bool updateNeutralLoss(int idx, ms_umod_neutralloss nl) {
    bool ret = msparserPINVOKE.ms_umod_specificity_updateNeutralLoss(swigCPtr, idx, ms_umod_neutralloss.getCPtr(nl));
    return ret;
  }

  public  bool deleteNeutralLoss(int idx) {
    bool ret = msparserPINVOKE.ms_umod_specificity_deleteNeutralLoss(swigCPtr, idx);
    return ret;
  }

  public  string getNeutralLossSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getNeutralLossSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The peptide neutral-loss list mirrors the one above with its own native calls, and it also
  /// holds ms_umod_neutralloss items.
  /// </summary>
  public  int getNumberOfPepNeutralLosses() {
    int ret = msparserPINVOKE.ms_umod_specificity_getNumberOfPepNeutralLosses(swigCPtr);
    return ret;
  }

  public  void clearPepNeutralLosses() {
    msparserPINVOKE.ms_umod_specificity_clearPepNeutralLosses(swigCPtr);
  }

  public  void appendPepNeutralLoss(ms_umod_neutralloss pnl) {
    msparserPINVOKE.ms_umod_specificity_appendPepNeutralLoss(swigCPtr, ms_umod_neutralloss.getCPtr(pnl));
  }

  public  ms_umod_neutralloss getPepNeutralLoss(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_specificity_getPepNeutralLoss(swigCPtr, idx);
    // As with getNeutralLoss, a zero pointer yields null and any other value a non-owning wrapper.
    ms_umod_neutralloss ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_neutralloss(cPtr, false);
    return ret;
  }

  public  bool updatePepNeutralLoss(int idx, ms_umod_neutralloss pnl) {
    bool ret = msparserPINVOKE.ms_umod_specificity_updatePepNeutralLoss(swigCPtr, idx, ms_umod_neutralloss.getCPtr(pnl));
    return ret;
  }

  public  bool deletePepNeutralLoss(int idx) {
    bool ret = msparserPINVOKE.ms_umod_specificity_deletePepNeutralLoss(swigCPtr, idx);
    return ret;
  }

  public  string getPepNeutralLossSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getPepNeutralLossSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each optional value below follows the same five-call pattern of have, get or is, set, drop and
  /// schema type, forwarded without checks.
  /// </summary>
  public  bool haveMiscNotes() {
    bool ret = msparserPINVOKE.ms_umod_specificity_haveMiscNotes(swigCPtr);
    return ret;
  }

  public  string getMiscNotes() {
    string ret = msparserPINVOKE.ms_umod_specificity_getMiscNotes(swigCPtr);
    return ret;
  }

  public  void setMiscNotes(string value) {
    msparserPINVOKE.ms_umod_specificity_setMiscNotes(swigCPtr, value);
  }

  public  void dropMiscNotes() {
    msparserPINVOKE.ms_umod_specificity_dropMiscNotes(swigCPtr);
  }

  public  string getMiscNotesSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getMiscNotesSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveHidden() {
    bool ret = msparserPINVOKE.ms_umod_specificity_haveHidden(swigCPtr);
    return ret;
  }

  public  bool isHidden() {
    bool ret = msparserPINVOKE.ms_umod_specificity_isHidden(swigCPtr);
    return ret;
  }

  public  void setHidden(bool value) {
    msparserPINVOKE.ms_umod_specificity_setHidden(swigCPtr, value);
  }

  public  void dropHidden() {
    msparserPINVOKE.ms_umod_specificity_dropHidden(swigCPtr);
  }

  public  string getHiddenSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getHiddenSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveSite() {
    bool ret = msparserPINVOKE.ms_umod_specificity_haveSite(swigCPtr);
    return ret;
  }

  public  string getSite() {
    string ret = msparserPINVOKE.ms_umod_specificity_getSite(swigCPtr);
    return ret;
  }

  public  void setSite(string value) {
    msparserPINVOKE.ms_umod_specificity_setSite(swigCPtr, value);
  }

  public  void dropSite() {
    msparserPINVOKE.ms_umod_specificity_dropSite(swigCPtr);
  }

  public  string getSiteSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getSiteSchemaType(swigCPtr);
    return ret;
  }

  public  bool havePosition() {
    bool ret = msparserPINVOKE.ms_umod_specificity_havePosition(swigCPtr);
    return ret;
  }

  public  string getPosition() {
    string ret = msparserPINVOKE.ms_umod_specificity_getPosition(swigCPtr);
    return ret;
  }

  public  void setPosition(string value) {
    msparserPINVOKE.ms_umod_specificity_setPosition(swigCPtr, value);
  }

  public  void dropPosition() {
    msparserPINVOKE.ms_umod_specificity_dropPosition(swigCPtr);
  }

  public  string getPositionSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getPositionSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveClassification() {
    bool ret = msparserPINVOKE.ms_umod_specificity_haveClassification(swigCPtr);
    return ret;
  }

  public  string getClassification() {
    string ret = msparserPINVOKE.ms_umod_specificity_getClassification(swigCPtr);
    return ret;
  }

  public  void setClassification(string value) {
    msparserPINVOKE.ms_umod_specificity_setClassification(swigCPtr, value);
  }

  public  void dropClassification() {
    msparserPINVOKE.ms_umod_specificity_dropClassification(swigCPtr);
  }

  public  string getClassificationSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getClassificationSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveSpecGroup() {
    bool ret = msparserPINVOKE.ms_umod_specificity_haveSpecGroup(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The group value is an int, unlike the string-valued site, position and classification.
  /// </summary>
  public  int getSpecGroup() {
    int ret = msparserPINVOKE.ms_umod_specificity_getSpecGroup(swigCPtr);
    return ret;
  }

  public  void setSpecGroup(int value) {
    msparserPINVOKE.ms_umod_specificity_setSpecGroup(swigCPtr, value);
  }

  public  void dropSpecGroup() {
    msparserPINVOKE.ms_umod_specificity_dropSpecGroup(swigCPtr);
  }

  public  string getSpecGroupSchemaType() {
    string ret = msparserPINVOKE.ms_umod_specificity_getSpecGroupSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Three bool settings for short list, long list and error-tolerant use, each with just a getter
  /// and a setter; they have no have, drop or schema-type calls.
  /// </summary>
  public  bool inShortList() {
    bool ret = msparserPINVOKE.ms_umod_specificity_inShortList(swigCPtr);
    return ret;
  }

  public  void showInShortList(bool b) {
    msparserPINVOKE.ms_umod_specificity_showInShortList(swigCPtr, b);
  }

  public  bool inLongList() {
    bool ret = msparserPINVOKE.ms_umod_specificity_inLongList(swigCPtr);
    return ret;
  }

  public  void showInLongList(bool b) {
    msparserPINVOKE.ms_umod_specificity_showInLongList(swigCPtr, b);
  }

  public  bool inErrorTolerant() {
    bool ret = msparserPINVOKE.ms_umod_specificity_inErrorTolerant(swigCPtr);
    return ret;
  }

  public  void useInErrorTolerant(bool b) {
    msparserPINVOKE.ms_umod_specificity_useInErrorTolerant(swigCPtr, b);
  }

  public  bool isSameAs(ms_umod_specificity right) {
    bool ret = msparserPINVOKE.ms_umod_specificity_isSameAs(swigCPtr, ms_umod_specificity.getCPtr(right));
    // Comparison can raise a native error, which this check rethrows before the result is
    // returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

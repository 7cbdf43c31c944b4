/*
 * Wraps a native ms_quant_specificity object so managed code can read and edit it, each member
 * forwarding the stored native pointer to msparserPINVOKE. It holds two index-addressed lists,
 * neutral losses and PepNeutralLoss items, each with its own count, clear, append, get, update and
 * delete calls. It also has optional site and position strings, each with have, get, set and drop
 * calls. Schema-type getters and both validate methods return the native string unchanged, and
 * instances built by the public constructors own their native object and delete it on Dispose.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_specificity : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The upcast pointer and the ownership flag go to the base constructor, and swigCMemOwn used
  /// below is inherited from there. swigCPtr keeps the pointer typed for this class, which every
  /// member here passes to the native side.
  /// </summary>
  internal ms_quant_specificity(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_specificity_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_specificity obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller. It throws if this wrapper does not own the object.
  /// Otherwise it clears the flag before Dispose, so Dispose only zeroes the handle without
  /// deleting, and then returns the pointer saved beforehand. A null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_specificity obj) {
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
  /// Runs under a lock on this object. The native delete happens only when the handle is non-zero
  /// and owned, and the flag is cleared first, so a second Dispose finds a zero handle and skips
  /// it. base.Dispose runs in every case.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_specificity(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_specificity() : this(msparserPINVOKE.new_ms_quant_specificity__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src is sent as a zero handle. Any native exception pending after the copy is rethrown
  /// once construction has finished.
  /// </summary>
  public ms_quant_specificity(ms_quant_specificity src) : this(msparserPINVOKE.new_ms_quant_specificity__SWIG_1(ms_quant_specificity.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_specificity_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Only the native contents change; this wrapper's pointer and ownership flag are left as they
  /// were.
  /// </summary>
  public void copyFrom(ms_quant_specificity right) {
    msparserPINVOKE.ms_quant_specificity_copyFrom(swigCPtr, ms_quant_specificity.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_specificity_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_specificity_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_specificity_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfNeutralLosses() {
    int ret = msparserPINVOKE.ms_quant_specificity_getNumberOfNeutralLosses(swigCPtr);
    return ret;
  }

  public void clearNeutralLosses() {
    msparserPINVOKE.ms_quant_specificity_clearNeutralLosses(swigCPtr);
  }

  public void appendNeutralLoss(ms_quant_neutralloss neutralloss) {
    msparserPINVOKE.ms_quant_specificity_appendNeutralLoss(swigCPtr, ms_quant_neutralloss.getCPtr(neutralloss));
  }

  public ms_quant_neutralloss getNeutralLoss(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_specificity_getNeutralLoss(swigCPtr, idx);
    // The returned wrapper is created without ownership of the native element, and a zero pointer
    // from the native call comes back as null, so test the result for null.
    ms_quant_neutralloss ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_neutralloss(cPtr, false);
    return ret;
  }

  /// <summary>
  /// idx is passed through with no range check on the managed side, and the native bool is returned
  /// as is; deleteNeutralLoss below works the same way.
  /// </summary>
  public bool updateNeutralLoss(int idx, ms_quant_neutralloss neutralloss) {
    bool ret = msparserPINVOKE.ms_quant_specificity_updateNeutralLoss(swigCPtr, idx, ms_quant_neutralloss.getCPtr(neutralloss));
    return ret;
  }

  public bool deleteNeutralLoss(int idx) {
    bool ret = msparserPINVOKE.ms_quant_specificity_deleteNeutralLoss(swigCPtr, idx);
    return ret;
  }

  public string getNeutralLossSchemaType() {
    string ret = msparserPINVOKE.ms_quant_specificity_getNeutralLossSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfPepNeutralLosses() {
    int ret = msparserPINVOKE.ms_quant_specificity_getNumberOfPepNeutralLosses(swigCPtr);
    return ret;
  }

  public void clearPepNeutralLosses() {
    msparserPINVOKE.ms_quant_specificity_clearPepNeutralLosses(swigCPtr);
  }

  /// <summary>
  /// These members use the same index-based scheme as the neutral-loss ones above, but through
  /// their own native calls and ms_quant_pepneutralloss items.
  /// </summary>
  public void appendPepNeutralLoss(ms_quant_pepneutralloss neutralloss) {
    msparserPINVOKE.ms_quant_specificity_appendPepNeutralLoss(swigCPtr, ms_quant_pepneutralloss.getCPtr(neutralloss));
  }

  public ms_quant_pepneutralloss getPepNeutralLoss(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_specificity_getPepNeutralLoss(swigCPtr, idx);
    ms_quant_pepneutralloss ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_pepneutralloss(cPtr, false);
    return ret;
  }

  public bool updatePepNeutralLoss(int idx, ms_quant_pepneutralloss neutralloss) {
    bool ret = msparserPINVOKE.ms_quant_specificity_updatePepNeutralLoss(swigCPtr, idx, ms_quant_pepneutralloss.getCPtr(neutralloss));
    return ret;
  }

  public bool deletePepNeutralLoss(int idx) {
    bool ret = msparserPINVOKE.ms_quant_specificity_deletePepNeutralLoss(swigCPtr, idx);
    return ret;
  }

  public string getPepNeutralLossSchemaType() {
    string ret = msparserPINVOKE.ms_quant_specificity_getPepNeutralLossSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSite() {
    bool ret = msparserPINVOKE.ms_quant_specificity_haveSite(swigCPtr);
    return ret;
  }

  public string getSite() {
    string ret = msparserPINVOKE.ms_quant_specificity_getSite(swigCPtr);
    return ret;
  }

  public void setSite(string site) {
    msparserPINVOKE.ms_quant_specificity_setSite(swigCPtr, site);
  }

  public void dropSite() {
    msparserPINVOKE.ms_quant_specificity_dropSite(swigCPtr);
  }

  public string getSiteSchemaType() {
    string ret = msparserPINVOKE.ms_quant_specificity_getSiteSchemaType(swigCPtr);
    return ret;
  }

  public bool havePosition() {
    bool ret = msparserPINVOKE.ms_quant_specificity_havePosition(swigCPtr);
    return ret;
  }

  public string getPosition() {
    string ret = msparserPINVOKE.ms_quant_specificity_getPosition(swigCPtr);
    return ret;
  }

  public void setPosition(string position) {
    msparserPINVOKE.ms_quant_specificity_setPosition(swigCPtr, position);
  }

  public void dropPosition() {
    msparserPINVOKE.ms_quant_specificity_dropPosition(swigCPtr);
  }

  public string getPositionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_specificity_getPositionSchemaType(swigCPtr);
    return ret;
  }

}

}

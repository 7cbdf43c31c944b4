/*
 * Wraps a native quality-settings object for quantitation in a managed class. Each public method
 * forwards through msparserPINVOKE to a native function and passes swigCPtr as the object pointer,
 * so no setting value is held on the managed side. ms_quant_quality derives from
 * ms_quant_parameters: the base receives the upcast pointer, while this class keeps the original
 * one. Ownership of the native object is tracked by the inherited swigCMemOwn flag. Dispose frees
 * the native object only while that flag is set, and swigRelease hands ownership to a caller.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_quality : ms_quant_parameters {
  /// <summary>
  /// Pointer to the native object as this class's type. HandleRef pairs it with this wrapper so the
  /// wrapper stays reachable for the length of each native call. Dispose replaces it with a zero
  /// handle, after which native calls receive a null pointer.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class is built from the pointer returned by the native upcast, which can differ from
  /// cPtr, while this class stores cPtr unchanged. cMemoryOwn is handed to the base, where the
  /// swigCMemOwn flag used below is kept.
  /// </summary>
  internal ms_quant_quality(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_quality_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Supplies the handle that native calls expect for an argument. A null wrapper becomes a zero
  /// handle, so passing null to copyFrom or to the copy constructor sends a null pointer to native
  /// code.
  /// </summary>
  internal static HandleRef getCPtr(ms_quant_quality obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Takes ownership away from obj. The pointer is read first, then the flag is cleared, then
  /// Dispose runs; because the flag is false, Dispose only zeroes the wrapper's handle and does not
  /// delete. The saved pointer is returned still pointing at a live native object. A null obj gives
  /// a zero handle, and a non-owning obj throws ApplicationException without being changed.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_quality obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Runs under a lock on this wrapper. The flag is cleared before the native delete, so a repeated
  /// or concurrent Dispose cannot delete twice. The handle is zeroed whether or not this wrapper
  /// owned the object. When the handle was set, base.Dispose then always finds swigCMemOwn false.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_quality(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a new native object and owns it (cMemoryOwn true), so Dispose will delete it.
  /// </summary>
  public ms_quant_quality() : this(msparserPINVOKE.new_ms_quant_quality__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src into a new owned native object; a null src passes a zero handle. An error reported
  /// through the native exception callback during the copy is retrieved and thrown here.
  /// </summary>
  public ms_quant_quality(ms_quant_quality src) : this(msparserPINVOKE.new_ms_quant_quality__SWIG_1(ms_quant_quality.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_quality_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Forwards right by handle into the native copy. A null right becomes a zero handle rather than
  /// a managed exception.
  /// </summary>
  public void copyFrom(ms_quant_quality right) {
    msparserPINVOKE.ms_quant_quality_copyFrom(swigCPtr, ms_quant_quality.getCPtr(right));
  }

  /// <summary>
  /// getSchemaType and the two validate calls override ms_quant_parameters members and return
  /// strings produced by native code. The schema object is passed by handle, and a null schema
  /// becomes a zero handle.
  /// </summary>
  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_quality_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_quality_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// First setting group. have returns the native presence flag, get and set read and write the
  /// value, and drop calls the native removal. The charge crosses as a plain int and is not
  /// range-checked on this side.
  /// </summary>
  public bool haveMinPrecursorCharge() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveMinPrecursorCharge(swigCPtr);
    return ret;
  }

  public int getMinPrecursorCharge() {
    int ret = msparserPINVOKE.ms_quant_quality_getMinPrecursorCharge(swigCPtr);
    return ret;
  }

  public void setMinPrecursorCharge(int value) {
    msparserPINVOKE.ms_quant_quality_setMinPrecursorCharge(swigCPtr, value);
  }

  public void dropMinPrecursorCharge() {
    msparserPINVOKE.ms_quant_quality_dropMinPrecursorCharge(swigCPtr);
  }

  public string getMinPrecursorChargeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getMinPrecursorChargeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveIsolatedPrecursor() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveIsolatedPrecursor(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Boolean settings are read with an is call instead of get; otherwise they follow the same group
  /// pattern.
  /// </summary>
  public bool isIsolatedPrecursor() {
    bool ret = msparserPINVOKE.ms_quant_quality_isIsolatedPrecursor(swigCPtr);
    return ret;
  }

  public void setIsolatedPrecursor(bool value) {
    msparserPINVOKE.ms_quant_quality_setIsolatedPrecursor(swigCPtr, value);
  }

  public void dropIsolatedPrecursor() {
    msparserPINVOKE.ms_quant_quality_dropIsolatedPrecursor(swigCPtr);
  }

  public string getIsolatedPrecursorSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getIsolatedPrecursorSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMinimumA1() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveMinimumA1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// MinimumA1 and the threshold settings below are exchanged as strings, so any parsing or range
  /// checking happens in native code.
  /// </summary>
  public string getMinimumA1() {
    string ret = msparserPINVOKE.ms_quant_quality_getMinimumA1(swigCPtr);
    return ret;
  }

  public void setMinimumA1(string value) {
    msparserPINVOKE.ms_quant_quality_setMinimumA1(swigCPtr, value);
  }

  public void dropMinimumA1() {
    msparserPINVOKE.ms_quant_quality_dropMinimumA1(swigCPtr);
  }

  public string getMinimumA1SchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getMinimumA1SchemaType(swigCPtr);
    return ret;
  }

  public bool havePepThresholdType() {
    bool ret = msparserPINVOKE.ms_quant_quality_havePepThresholdType(swigCPtr);
    return ret;
  }

  public string getPepThresholdType() {
    string ret = msparserPINVOKE.ms_quant_quality_getPepThresholdType(swigCPtr);
    return ret;
  }

  public void setPepThresholdType(string value) {
    msparserPINVOKE.ms_quant_quality_setPepThresholdType(swigCPtr, value);
  }

  public void dropPepThresholdType() {
    msparserPINVOKE.ms_quant_quality_dropPepThresholdType(swigCPtr);
  }

  public string getPepThresholdTypeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getPepThresholdTypeSchemaType(swigCPtr);
    return ret;
  }

  public bool havePepThresholdValue() {
    bool ret = msparserPINVOKE.ms_quant_quality_havePepThresholdValue(swigCPtr);
    return ret;
  }

  public string getPepThresholdValue() {
    string ret = msparserPINVOKE.ms_quant_quality_getPepThresholdValue(swigCPtr);
    return ret;
  }

  public void setPepThresholdValue(string value) {
    msparserPINVOKE.ms_quant_quality_setPepThresholdValue(swigCPtr, value);
  }

  public void dropPepThresholdValue() {
    msparserPINVOKE.ms_quant_quality_dropPepThresholdValue(swigCPtr);
  }

  public string getPepThresholdValueSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getPepThresholdValueSchemaType(swigCPtr);
    return ret;
  }

  public bool haveUniquePepseq() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveUniquePepseq(swigCPtr);
    return ret;
  }

  public bool isUniquePepseq() {
    bool ret = msparserPINVOKE.ms_quant_quality_isUniquePepseq(swigCPtr);
    return ret;
  }

  public void setUniquePepseq(bool value) {
    msparserPINVOKE.ms_quant_quality_setUniquePepseq(swigCPtr, value);
  }

  public void dropUniquePepseq() {
    msparserPINVOKE.ms_quant_quality_dropUniquePepseq(swigCPtr);
  }

  public string getUniquePepseqSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getUniquePepseqSchemaType(swigCPtr);
    return ret;
  }

  public bool haveIsolatedPrecursorThreshold() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveIsolatedPrecursorThreshold(swigCPtr);
    return ret;
  }

  public string getIsolatedPrecursorThreshold() {
    string ret = msparserPINVOKE.ms_quant_quality_getIsolatedPrecursorThreshold(swigCPtr);
    return ret;
  }

  public void setIsolatedPrecursorThreshold(string value) {
    msparserPINVOKE.ms_quant_quality_setIsolatedPrecursorThreshold(swigCPtr, value);
  }

  public void dropIsolatedPrecursorThreshold() {
    msparserPINVOKE.ms_quant_quality_dropIsolatedPrecursorThreshold(swigCPtr);
  }

  public string getIsolatedPrecursorThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getIsolatedPrecursorThresholdSchemaType(swigCPtr);
    return ret;
  }

  public bool haveTotalIntensity() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveTotalIntensity(swigCPtr);
    return ret;
  }

  public bool isTotalIntensity() {
    bool ret = msparserPINVOKE.ms_quant_quality_isTotalIntensity(swigCPtr);
    return ret;
  }

  public void setTotalIntensity(bool value) {
    msparserPINVOKE.ms_quant_quality_setTotalIntensity(swigCPtr, value);
  }

  public void dropTotalIntensity() {
    msparserPINVOKE.ms_quant_quality_dropTotalIntensity(swigCPtr);
  }

  public string getTotalIntensitySchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getTotalIntensitySchemaType(swigCPtr);
    return ret;
  }

  public bool haveTotalIntensityThreshold() {
    bool ret = msparserPINVOKE.ms_quant_quality_haveTotalIntensityThreshold(swigCPtr);
    return ret;
  }

  public string getTotalIntensityThreshold() {
    string ret = msparserPINVOKE.ms_quant_quality_getTotalIntensityThreshold(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Among this class's setters, only this one checks for a pending native exception afterwards. An
  /// error reported through the callback while setting this value is therefore thrown here as an
  /// ApplicationException rather than left pending.
  /// </summary>
  public void setTotalIntensityThreshold(string value) {
    msparserPINVOKE.ms_quant_quality_setTotalIntensityThreshold(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void dropTotalIntensityThreshold() {
    msparserPINVOKE.ms_quant_quality_dropTotalIntensityThreshold(swigCPtr);
  }

  public string getTotalIntensityThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_quality_getTotalIntensityThresholdSchemaType(swigCPtr);
    return ret;
  }

}

}

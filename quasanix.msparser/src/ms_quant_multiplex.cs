/*
 * Wraps a native multiplex quantitation parameter object derived from ms_quant_parameters. It
 * exposes a list of ion series strings plus optional exclude-internal-label,
 * ion-intensity-threshold, exclude-isobaric-fragments and min-ion-pairs values. Each call forwards
 * this wrapper's handle to msparserPINVOKE. Only the calls that write ion series, and the copy
 * constructor, check for a pending native exception, so those are the ones that can throw from
 * native validation.
 */
using System;

namespace quasanix.msparser {

public class ms_quant_multiplex : ms_quant_parameters {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The ms_quant_parameters base gets the pointer from ms_quant_multiplex_SWIGUpcast; this class
  /// keeps its own unconverted pointer for multiplex-specific calls.
  /// </summary>
  internal ms_quant_multiplex(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_multiplex_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null maps to a zero handle, so copyFrom(null) passes a null pointer to native code.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_multiplex obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_multiplex obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Under a lock, the owned native object is deleted at most once. The flag is cleared before
  /// deletion and the handle zeroed after it; base.Dispose follows in every case.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_multiplex(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a native object owned by this wrapper.
  /// </summary>
  public ms_quant_multiplex() : this(msparserPINVOKE.new_ms_quant_multiplex__SWIG_0(), true) {
  }

  public ms_quant_multiplex(ms_quant_multiplex src) : this(msparserPINVOKE.new_ms_quant_multiplex__SWIG_1(ms_quant_multiplex.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_multiplex_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_multiplex right) {
    msparserPINVOKE.ms_quant_multiplex_copyFrom(swigCPtr, ms_quant_multiplex.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_multiplex_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_multiplex_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Ion series are reachable both as a single value (have, set, drop, parameterless get) and as an
  /// indexed list (count, clear, append, indexed get, update, delete); all of these act on the same
  /// native object.
  /// </summary>
  public bool haveIonSeries() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_haveIonSeries(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Native code can reject the value; the error is stored as a pending exception and rethrown
  /// here.
  /// </summary>
  public void setIonSeries(string ionSeries) {
    msparserPINVOKE.ms_quant_multiplex_setIonSeries(swigCPtr, ionSeries);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void dropIonSeries() {
    msparserPINVOKE.ms_quant_multiplex_dropIonSeries(swigCPtr);
  }

  public string getIonSeriesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getIonSeriesSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfIonSeries() {
    int ret = msparserPINVOKE.ms_quant_multiplex_getNumberOfIonSeries(swigCPtr);
    return ret;
  }

  public void clearIonSeries() {
    msparserPINVOKE.ms_quant_multiplex_clearIonSeries(swigCPtr);
  }

  public void appendIonSeries(string ionSeries) {
    msparserPINVOKE.ms_quant_multiplex_appendIonSeries(swigCPtr, ionSeries);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The two getIonSeries overloads map to separate native entry points, one taking an int index
  /// and one with no index.
  /// </summary>
  public string getIonSeries(int idx) {
    string ret = msparserPINVOKE.ms_quant_multiplex_getIonSeries__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public string getIonSeries() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getIonSeries__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The pending-exception check runs before the bool is returned, so a rejected value throws
  /// rather than returning false.
  /// </summary>
  public bool updateIonSeries(int idx, string ionSeries) {
    bool ret = msparserPINVOKE.ms_quant_multiplex_updateIonSeries(swigCPtr, idx, ionSeries);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native bool for the index; no pending exception is checked, so a bad index cannot
  /// throw from here.
  /// </summary>
  public bool deleteIonSeries(int idx) {
    bool ret = msparserPINVOKE.ms_quant_multiplex_deleteIonSeries(swigCPtr, idx);
    return ret;
  }

  public bool haveExcludeInternalLabel() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_haveExcludeInternalLabel(swigCPtr);
    return ret;
  }

  public bool isExcludeInternalLabel() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_isExcludeInternalLabel(swigCPtr);
    return ret;
  }

  public void setExcludeInternalLabel(bool value) {
    msparserPINVOKE.ms_quant_multiplex_setExcludeInternalLabel(swigCPtr, value);
  }

  public void dropExcludeInternalLabel() {
    msparserPINVOKE.ms_quant_multiplex_dropExcludeInternalLabel(swigCPtr);
  }

  public string getExcludeInternalLabelSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getExcludeInternalLabelSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The threshold is passed as a string in both directions and is not parsed here.
  /// </summary>
  public bool haveIonIntensityThreshold() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_haveIonIntensityThreshold(swigCPtr);
    return ret;
  }

  public string getIonIntensityThreshold() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getIonIntensityThreshold(swigCPtr);
    return ret;
  }

  public void setIonIntensityThreshold(string value) {
    msparserPINVOKE.ms_quant_multiplex_setIonIntensityThreshold(swigCPtr, value);
  }

  public void dropIonIntensityThreshold() {
    msparserPINVOKE.ms_quant_multiplex_dropIonIntensityThreshold(swigCPtr);
  }

  public string getIonIntensityThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getIonIntensityThresholdSchemaType(swigCPtr);
    return ret;
  }

  public bool haveExcludeIsobaricFragments() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_haveExcludeIsobaricFragments(swigCPtr);
    return ret;
  }

  public bool isExcludeIsobaricFragments() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_isExcludeIsobaricFragments(swigCPtr);
    return ret;
  }

  public void setExcludeIsobaricFragments(bool value) {
    msparserPINVOKE.ms_quant_multiplex_setExcludeIsobaricFragments(swigCPtr, value);
  }

  public void dropExcludeIsobaricFragments() {
    msparserPINVOKE.ms_quant_multiplex_dropExcludeIsobaricFragments(swigCPtr);
  }

  public string getExcludeIsobaricFragmentsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getExcludeIsobaricFragmentsSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMinIonPairs() {
    bool ret = msparserPINVOKE.ms_quant_multiplex_haveMinIonPairs(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Minimum ion pairs is the only numeric value here, carried as an int in both directions.
  /// </summary>
  public int getMinIonPairs() {
    int ret = msparserPINVOKE.ms_quant_multiplex_getMinIonPairs(swigCPtr);
    return ret;
  }

  public void setMinIonPairs(int value) {
    msparserPINVOKE.ms_quant_multiplex_setMinIonPairs(swigCPtr, value);
  }

  public void dropMinIonPairs() {
    msparserPINVOKE.ms_quant_multiplex_dropMinIonPairs(swigCPtr);
  }

  public string getMinIonPairsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_multiplex_getMinIonPairsSchemaType(swigCPtr);
    return ret;
  }
}

}

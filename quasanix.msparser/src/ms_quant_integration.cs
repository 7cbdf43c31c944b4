/*
 * Wraps a native quantitation-integration parameter object so C# code can read, edit and validate
 * it, and each method forwards to a matching msparserPINVOKE function with the stored handle.
 * Construction gives the native pointer to the base class in upcast form and keeps the unconverted
 * pointer in this class, so each level holds a pointer of its own type. Ownership governs cleanup:
 * the public constructors create owned native objects, Dispose deletes an owned object once and
 * zeroes the handle, and swigRelease hands ownership to the caller. The settings are optional
 * fields with have, get or is, set, drop and schema-type calls: twelve strings, two integers and
 * three booleans.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_quant_integration : ms_quant_parameters {
  /// <summary>
  /// Pointer to the native object as this class sees it, and it holds a zero pointer after Dispose.
  /// HandleRef keeps the wrapper reachable while a native call using the handle is running, so the
  /// object cannot be collected in the middle of that call.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// Used for both owned and borrowed pointers. With cMemoryOwn true, Dispose deletes the native
  /// object, and with false it only zeroes its own handle. The base class gets the pointer
  /// converted by the upcast call, while swigCPtr keeps the original.
  /// </summary>
  internal ms_quant_integration(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_integration_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Gives native calls the handle for an argument, turning a null wrapper into a zero handle, so
  /// methods such as copyFrom forward a null argument as a null pointer instead of throwing in C#.
  /// </summary>
  internal static HandleRef getCPtr(ms_quant_integration obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to the caller. The ownership flag is cleared before Dispose, so
  /// Dispose zeroes the handle without deleting, and the returned handle becomes the caller's
  /// responsibility. A borrowed wrapper throws because it has no ownership to give, and null
  /// returns a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_integration obj) {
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
  /// The lock keeps two concurrent Dispose calls from both deleting the same native object. The
  /// ownership flag is cleared before the delete and the handle is zeroed after it, so a second
  /// call finds a zero handle and goes straight to the base. A borrowed wrapper only has its handle
  /// zeroed. The base Dispose runs every time, with the lock still held.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_integration(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a fresh native object that this wrapper owns and will delete on Dispose.
  /// </summary>
  public ms_quant_integration() : this(msparserPINVOKE.new_ms_quant_integration__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src into a new owned native object. If the native copy leaves a pending exception, it
  /// is retrieved and thrown here, after the wrapper has already been built around the returned
  /// pointer.
  /// </summary>
  public ms_quant_integration(ms_quant_integration src) : this(msparserPINVOKE.new_ms_quant_integration__SWIG_1(ms_quant_integration.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Resets the native fields to whatever the native code treats as defaults, and nothing is reset
  /// on the C# side.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_quant_integration_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Overwrites this object's fields from right inside native code. A null right is passed as a
  /// zero handle, and no pending-exception check follows the call.
  /// </summary>
  public void copyFrom(ms_quant_integration right) {
    msparserPINVOKE.ms_quant_integration_copyFrom(swigCPtr, ms_quant_integration.getCPtr(right));
  }

  /// <summary>
  /// Overrides the base so that the schema type comes from this class's own native function.
  /// </summary>
  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the native validation text for this object against the given schema. A null schema is
  /// passed as a zero handle, and the string is returned exactly as the native side produced it.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_integration_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Same calling pattern as validateShallow, but through the separate deep-validation native
  /// function.
  /// </summary>
  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_integration_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Starts the run of optional fields. Each field has a presence query, a getter, a setter, a drop
  /// call and a schema-type query, and each call is one native call. Only setProcessingOptions
  /// checks for a pending exception afterwards.
  /// </summary>
  public bool haveMethod() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveMethod(swigCPtr);
    return ret;
  }

  public string getMethod() {
    string ret = msparserPINVOKE.ms_quant_integration_getMethod(swigCPtr);
    return ret;
  }

  public void setMethod(string value) {
    msparserPINVOKE.ms_quant_integration_setMethod(swigCPtr, value);
  }

  public void dropMethod() {
    msparserPINVOKE.ms_quant_integration_dropMethod(swigCPtr);
  }

  /// <summary>
  /// Reports the schema type the native code assigns to the Method field, and every field below has
  /// a matching query.
  /// </summary>
  public string getMethodSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getMethodSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSource() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveSource(swigCPtr);
    return ret;
  }

  public string getSource() {
    string ret = msparserPINVOKE.ms_quant_integration_getSource(swigCPtr);
    return ret;
  }

  public void setSource(string value) {
    msparserPINVOKE.ms_quant_integration_setSource(swigCPtr, value);
  }

  public void dropSource() {
    msparserPINVOKE.ms_quant_integration_dropSource(swigCPtr);
  }

  public string getSourceSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getSourceSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// MassDelta and MassDeltaUnit are two independent fields. This wrapper never sets or drops them
  /// together, so a caller must manage each one through its own calls.
  /// </summary>
  public bool haveMassDelta() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveMassDelta(swigCPtr);
    return ret;
  }

  public string getMassDelta() {
    string ret = msparserPINVOKE.ms_quant_integration_getMassDelta(swigCPtr);
    return ret;
  }

  public void setMassDelta(string value) {
    msparserPINVOKE.ms_quant_integration_setMassDelta(swigCPtr, value);
  }

  public void dropMassDelta() {
    msparserPINVOKE.ms_quant_integration_dropMassDelta(swigCPtr);
  }

  public string getMassDeltaSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getMassDeltaSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMassDeltaUnit() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveMassDeltaUnit(swigCPtr);
    return ret;
  }

  public string getMassDeltaUnit() {
    string ret = msparserPINVOKE.ms_quant_integration_getMassDeltaUnit(swigCPtr);
    return ret;
  }

  public void setMassDeltaUnit(string value) {
    msparserPINVOKE.ms_quant_integration_setMassDeltaUnit(swigCPtr, value);
  }

  public void dropMassDeltaUnit() {
    msparserPINVOKE.ms_quant_integration_dropMassDeltaUnit(swigCPtr);
  }

  public string getMassDeltaUnitSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getMassDeltaUnitSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The elution-time delta and its unit follow the same split as the mass delta: two fields with
  /// separate have, set and drop calls.
  /// </summary>
  public bool haveElutionTimeDelta() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveElutionTimeDelta(swigCPtr);
    return ret;
  }

  public string getElutionTimeDelta() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionTimeDelta(swigCPtr);
    return ret;
  }

  public void setElutionTimeDelta(string value) {
    msparserPINVOKE.ms_quant_integration_setElutionTimeDelta(swigCPtr, value);
  }

  public void dropElutionTimeDelta() {
    msparserPINVOKE.ms_quant_integration_dropElutionTimeDelta(swigCPtr);
  }

  public string getElutionTimeDeltaSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionTimeDeltaSchemaType(swigCPtr);
    return ret;
  }

  public bool haveElutionTimeDeltaUnit() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveElutionTimeDeltaUnit(swigCPtr);
    return ret;
  }

  public string getElutionTimeDeltaUnit() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionTimeDeltaUnit(swigCPtr);
    return ret;
  }

  public void setElutionTimeDeltaUnit(string value) {
    msparserPINVOKE.ms_quant_integration_setElutionTimeDeltaUnit(swigCPtr, value);
  }

  public void dropElutionTimeDeltaUnit() {
    msparserPINVOKE.ms_quant_integration_dropElutionTimeDeltaUnit(swigCPtr);
  }

  public string getElutionTimeDeltaUnitSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionTimeDeltaUnitSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This threshold, like MatchedRho and XicThreshold, travels as a string, so the C# side does no
  /// parsing or range checking.
  /// </summary>
  public bool haveElutionProfileCorrelationThreshold() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveElutionProfileCorrelationThreshold(swigCPtr);
    return ret;
  }

  public string getElutionProfileCorrelationThreshold() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionProfileCorrelationThreshold(swigCPtr);
    return ret;
  }

  public void setElutionProfileCorrelationThreshold(string value) {
    msparserPINVOKE.ms_quant_integration_setElutionProfileCorrelationThreshold(swigCPtr, value);
  }

  public void dropElutionProfileCorrelationThreshold() {
    msparserPINVOKE.ms_quant_integration_dropElutionProfileCorrelationThreshold(swigCPtr);
  }

  public string getElutionProfileCorrelationThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getElutionProfileCorrelationThresholdSchemaType(swigCPtr);
    return ret;
  }

  public bool haveProcessingOptions() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveProcessingOptions(swigCPtr);
    return ret;
  }

  public string getProcessingOptions() {
    string ret = msparserPINVOKE.ms_quant_integration_getProcessingOptions(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This is the one setter here that checks for a pending native exception, so an error the native
  /// setter raises is thrown right after the call instead of being left pending.
  /// </summary>
  public void setProcessingOptions(string value) {
    msparserPINVOKE.ms_quant_integration_setProcessingOptions(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void dropProcessingOptions() {
    msparserPINVOKE.ms_quant_integration_dropProcessingOptions(swigCPtr);
  }

  public string getProcessingOptionsSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getProcessingOptionsSchemaType(swigCPtr);
    return ret;
  }

  public bool havePrecursorRange() {
    bool ret = msparserPINVOKE.ms_quant_integration_havePrecursorRange(swigCPtr);
    return ret;
  }

  public string getPrecursorRange() {
    string ret = msparserPINVOKE.ms_quant_integration_getPrecursorRange(swigCPtr);
    return ret;
  }

  public void setPrecursorRange(string value) {
    msparserPINVOKE.ms_quant_integration_setPrecursorRange(swigCPtr, value);
  }

  public void dropPrecursorRange() {
    msparserPINVOKE.ms_quant_integration_dropPrecursorRange(swigCPtr);
  }

  public string getPrecursorRangeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getPrecursorRangeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMatchedRho() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveMatchedRho(swigCPtr);
    return ret;
  }

  public string getMatchedRho() {
    string ret = msparserPINVOKE.ms_quant_integration_getMatchedRho(swigCPtr);
    return ret;
  }

  public void setMatchedRho(string value) {
    msparserPINVOKE.ms_quant_integration_setMatchedRho(swigCPtr, value);
  }

  public void dropMatchedRho() {
    msparserPINVOKE.ms_quant_integration_dropMatchedRho(swigCPtr);
  }

  public string getMatchedRhoSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getMatchedRhoSchemaType(swigCPtr);
    return ret;
  }

  public bool haveXicThreshold() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveXicThreshold(swigCPtr);
    return ret;
  }

  public string getXicThreshold() {
    string ret = msparserPINVOKE.ms_quant_integration_getXicThreshold(swigCPtr);
    return ret;
  }

  public void setXicThreshold(string value) {
    msparserPINVOKE.ms_quant_integration_setXicThreshold(swigCPtr, value);
  }

  public void dropXicThreshold() {
    msparserPINVOKE.ms_quant_integration_dropXicThreshold(swigCPtr);
  }

  public string getXicThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getXicThresholdSchemaType(swigCPtr);
    return ret;
  }

  public bool haveXicMaxWidth() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveXicMaxWidth(swigCPtr);
    return ret;
  }

  /// <summary>
  /// XicMaxWidth and XicSmoothing are the only integer fields, and they are marshalled as plain int
  /// with no range check in this wrapper.
  /// </summary>
  public int getXicMaxWidth() {
    int ret = msparserPINVOKE.ms_quant_integration_getXicMaxWidth(swigCPtr);
    return ret;
  }

  public void setXicMaxWidth(int value) {
    msparserPINVOKE.ms_quant_integration_setXicMaxWidth(swigCPtr, value);
  }

  public void dropXicMaxWidth() {
    msparserPINVOKE.ms_quant_integration_dropXicMaxWidth(swigCPtr);
  }

  public string getXicMaxWidthSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getXicMaxWidthSchemaType(swigCPtr);
    return ret;
  }

  public bool haveXicSmoothing() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveXicSmoothing(swigCPtr);
    return ret;
  }

  public int getXicSmoothing() {
    int ret = msparserPINVOKE.ms_quant_integration_getXicSmoothing(swigCPtr);
    return ret;
  }

  public void setXicSmoothing(int value) {
    msparserPINVOKE.ms_quant_integration_setXicSmoothing(swigCPtr, value);
  }

  public void dropXicSmoothing() {
    msparserPINVOKE.ms_quant_integration_dropXicSmoothing(swigCPtr);
  }

  public string getXicSmoothingSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getXicSmoothingSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAllChargeStates() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveAllChargeStates(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Boolean fields read through an is getter. Presence (haveAllChargeStates) is a separate native
  /// query from the value this method returns.
  /// </summary>
  public bool isAllChargeStates() {
    bool ret = msparserPINVOKE.ms_quant_integration_isAllChargeStates(swigCPtr);
    return ret;
  }

  public void setAllChargeStates(bool value) {
    msparserPINVOKE.ms_quant_integration_setAllChargeStates(swigCPtr, value);
  }

  public void dropAllChargeStates() {
    msparserPINVOKE.ms_quant_integration_dropAllChargeStates(swigCPtr);
  }

  public string getAllChargeStatesSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getAllChargeStatesSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSimpleRatio() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveSimpleRatio(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Second boolean field, with the same split between presence query and is getter.
  /// </summary>
  public bool isSimpleRatio() {
    bool ret = msparserPINVOKE.ms_quant_integration_isSimpleRatio(swigCPtr);
    return ret;
  }

  public void setSimpleRatio(bool value) {
    msparserPINVOKE.ms_quant_integration_setSimpleRatio(swigCPtr, value);
  }

  public void dropSimpleRatio() {
    msparserPINVOKE.ms_quant_integration_dropSimpleRatio(swigCPtr);
  }

  public string getSimpleRatioSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getSimpleRatioSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAllChargeStatesThreshold() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveAllChargeStatesThreshold(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Stored as a string despite belonging to the boolean AllChargeStates group, so callers pass
  /// text, not a number.
  /// </summary>
  public string getAllChargeStatesThreshold() {
    string ret = msparserPINVOKE.ms_quant_integration_getAllChargeStatesThreshold(swigCPtr);
    return ret;
  }

  public void setAllChargeStatesThreshold(string value) {
    msparserPINVOKE.ms_quant_integration_setAllChargeStatesThreshold(swigCPtr, value);
  }

  public void dropAllChargeStatesThreshold() {
    msparserPINVOKE.ms_quant_integration_dropAllChargeStatesThreshold(swigCPtr);
  }

  public string getAllChargeStatesThresholdSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getAllChargeStatesThresholdSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAllowElutionShift() {
    bool ret = msparserPINVOKE.ms_quant_integration_haveAllowElutionShift(swigCPtr);
    return ret;
  }

  public bool isAllowElutionShift() {
    bool ret = msparserPINVOKE.ms_quant_integration_isAllowElutionShift(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Last boolean field. Its drop call, like the others, goes straight to native code with no
  /// pending-exception check.
  /// </summary>
  public void setAllowElutionShift(bool value) {
    msparserPINVOKE.ms_quant_integration_setAllowElutionShift(swigCPtr, value);
  }

  public void dropAllowElutionShift() {
    msparserPINVOKE.ms_quant_integration_dropAllowElutionShift(swigCPtr);
  }

  public string getAllowElutionShiftSchemaType() {
    string ret = msparserPINVOKE.ms_quant_integration_getAllowElutionShiftSchemaType(swigCPtr);
    return ret;
  }
}
}

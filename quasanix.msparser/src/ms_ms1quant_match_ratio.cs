/*
 * Wraps a native MS1 quantitation ratio and the status codes that describe it. Static helpers
 * convert ratioStatusCode values to and from XML text and fetch code info for a quant method,
 * without needing an instance. Instance getters read the ratio's name, value, quality and flags
 * through swigCPtr. Calls whose native side can fail rethrow a pending SWIG exception.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_match_ratio : ms_handle {
  private HandleRef swigCPtr;

  internal ms_ms1quant_match_ratio(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_match_ratio_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_match_ratio obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal new static HandleRef swigRelease(ms_ms1quant_match_ratio obj) {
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
  /// Deletes the native ratio only while owned; ownership is cleared first so a repeated Dispose
  /// cannot delete twice.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_match_ratio(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Members other than RS_EMPTY are distinct powers of two, so they can be combined and tested
  /// bitwise.
  /// </summary>
  public enum ratioStatusCode {
    RS_EMPTY = 0,
    RS_OK = 1,
    RS_ISOLATEDPRECURSORFAILED = 2,
    RS_INTEFERENCEFAILED = 4,
    RS_NODATA = 8,
    RS_FITEXYSIGMA = 0x10,
    RS_NEGATIVERATIO = 0x20,
    RS_INFINITERATIO = 0x40,
    RS_ZERORATIO = 0x80,
    RS_DO_NOT_USE = 0x100,
    RS_TOTALINTENSITYFAILED = 0x200,
    /// <summary>
    /// ORs every flag except RS_EMPTY and RS_DO_NOT_USE: 0xFF | 0x200 gives 0x2FF (767), so status
    /// &amp; ~RS_VALID_FLAGS isolates 0x100 and any undefined bits.
    /// </summary>
    RS_VALID_FLAGS = RS_OK | RS_ISOLATEDPRECURSORFAILED | RS_INTEFERENCEFAILED | RS_NODATA | RS_FITEXYSIGMA | RS_NEGATIVERATIO | RS_INFINITERATIO | RS_ZERORATIO | RS_TOTALINTENSITYFAILED
  }

  public static string getXmlCode(ms_ms1quant_match_ratio.ratioStatusCode code) {
    // The enum travels as its int value, so a combined value such as 0x21 is passed unchanged.
    string ret = msparserPINVOKE.ms_ms1quant_match_ratio_getXmlCode((int)code);
    return ret;
  }

  public static ms_ms1quant_match_ratio.ratioStatusCode getCodeFromXml(string text) {
    // A C# enum cast does not validate, so an int outside the defined members still comes back as
    // a ratioStatusCode.
    ms_ms1quant_match_ratio.ratioStatusCode ret = (ms_ms1quant_match_ratio.ratioStatusCode)msparserPINVOKE.ms_ms1quant_match_ratio_getCodeFromXml(text);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool getCodeInfo(ms_ms1quant_match_ratio.ratioStatusCode code, ms_quant_method method, SWIGTYPE_p_double info) {
    // A null method or info reaches native code as a null pointer via getCPtr, and a stored native
    // error is rethrown after the call.
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_getCodeInfo((int)code, ms_quant_method.getCPtr(method), SWIGTYPE_p_double.getCPtr(info));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_match_ratio() : this(msparserPINVOKE.new_ms_ms1quant_match_ratio__SWIG_0(), true) {
  }

  public ms_ms1quant_match_ratio(SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body body) : this(msparserPINVOKE.new_ms_ms1quant_match_ratio__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_match_ratio_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getRatioName() {
    string ret = msparserPINVOKE.ms_ms1quant_match_ratio_getRatioName(swigCPtr);
    return ret;
  }

  public bool isSet() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_isSet(swigCPtr);
    return ret;
  }

  public double getValue() {
    double ret = msparserPINVOKE.ms_ms1quant_match_ratio_getValue(swigCPtr);
    return ret;
  }

  public double getQuality() {
    double ret = msparserPINVOKE.ms_ms1quant_match_ratio_getQuality(swigCPtr);
    return ret;
  }

  public bool isValid() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_isValid(swigCPtr);
    return ret;
  }

  public bool isUsedForAverage() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_isUsedForAverage(swigCPtr);
    return ret;
  }

  public bool isIncluded() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_isIncluded(swigCPtr);
    return ret;
  }

  public bool getFitexy(ms_fitexy_result value) {
    // The result goes into the caller's ms_fitexy_result through its pointer; the bool is the
    // native call's return value.
    bool ret = msparserPINVOKE.ms_ms1quant_match_ratio_getFitexy(swigCPtr, ms_fitexy_result.getCPtr(value));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getStatus() {
    // Returned as a plain int, not a ratioStatusCode, so it can be tested bitwise; e.g.
    // (getStatus() & 0x20) != 0 tests RS_NEGATIVERATIO.
    int ret = msparserPINVOKE.ms_ms1quant_match_ratio_getStatus(swigCPtr);
    return ret;
  }

  public SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_ratio__ratioStatusCode_t getStatusList() {
    // The vector wrapper is built with ownership true, so disposing it releases the native vector.
    SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_ratio__ratioStatusCode_t ret = new SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_ratio__ratioStatusCode_t(msparserPINVOKE.ms_ms1quant_match_ratio_getStatusList(swigCPtr), true);
    return ret;
  }

}

}

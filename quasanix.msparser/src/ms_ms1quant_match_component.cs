/*
 * Wraps a native MS1 quantitation match component behind a managed handle. Each getter and setter
 * passes swigCPtr to a matching msparserPINVOKE entry and returns the result unchanged. Most
 * queries come in pairs, one taking a file_index and one without, and each is bound to its own
 * native entry. Objects handed out either own their native memory (getXic, getRange) or borrow it
 * (getXicPtr), and that decides whether disposing them deletes anything. Calls that can fail
 * natively check SWIGPendingException afterwards and rethrow the stored exception in managed code.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_match_component : ms_handle {
  /// <summary>
  /// Typed pointer to the native component, kept apart from the base class's pointer, which the
  /// constructor builds from the upcast. HandleRef keeps this wrapper reachable until each P/Invoke
  /// call returns.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer while this class keeps the original, since the two may
  /// differ. cMemoryOwn is true from both public constructors, so Dispose will delete the native
  /// object.
  /// </summary>
  internal ms_ms1quant_match_component(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_match_component_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_match_component obj) {
    // A null wrapper maps to a zero handle, so the native side receives a null pointer instead of
    // the call failing in managed code.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose, so
  /// Dispose only zeroes the handle and skips the delete, and the pointer captured beforehand is
  /// returned. A wrapper that does not own its memory throws instead.
  /// </summary>
  internal new static HandleRef swigRelease(ms_ms1quant_match_component obj) {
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
  /// Runs under lock(this) so two threads disposing at once cannot both delete the native object.
  /// Ownership is cleared before the delete and the handle is zeroed afterwards, so a repeated
  /// Dispose finds a zero handle and only calls the base.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_match_component(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_ms1quant_match_component() : this(msparserPINVOKE.new_ms_ms1quant_match_component__SWIG_0(), true) {
  }

  public ms_ms1quant_match_component(SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body body) : this(msparserPINVOKE.new_ms_ms1quant_match_component__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_match_component_body.getCPtr(body)), true) {
    // Native failures are stored rather than thrown across the boundary, and this check rethrows
    // them once the wrapper is already built.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getComponent() {
    string ret = msparserPINVOKE.ms_ms1quant_match_component_getComponent(swigCPtr);
    return ret;
  }

  public int getNumFileIndexesMatched() {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getNumFileIndexesMatched(swigCPtr);
    return ret;
  }

  /// <summary>
  /// idx is forwarded as given, with no managed range check; pair it with the count from
  /// getNumFileIndexesMatched.
  /// </summary>
  public int getFileIndex(int idx) {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getFileIndex(swigCPtr, idx);
    return ret;
  }

  public bool isComponentIdentified(int file_index) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_isComponentIdentified__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public bool isComponentIdentified() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_isComponentIdentified__SWIG_1(swigCPtr);
    return ret;
  }

  public double getRelativeMass() {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getRelativeMass(swigCPtr);
    return ret;
  }

  public double getMoverz() {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getMoverz(swigCPtr);
    return ret;
  }

  public string getVarModsStr() {
    string ret = msparserPINVOKE.ms_ms1quant_match_component_getVarModsStr(swigCPtr);
    return ret;
  }

  public string getSummedModsStr() {
    string ret = msparserPINVOKE.ms_ms1quant_match_component_getSummedModsStr(swigCPtr);
    return ret;
  }

  public bool hasAbsoluteValue(int file_index) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasAbsoluteValue__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public bool hasAbsoluteValue() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasAbsoluteValue__SWIG_1(swigCPtr);
    return ret;
  }

  public double getAbsoluteValue(int file_index) {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getAbsoluteValue__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public double getAbsoluteValue() {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getAbsoluteValue__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Overload trap: setAbsoluteValue(5) binds here, because an int converts to double, so it sets
  /// the value 5.0 instead of naming file 5.
  /// </summary>
  public void setAbsoluteValue(double value) {
    msparserPINVOKE.ms_ms1quant_match_component_setAbsoluteValue__SWIG_0(swigCPtr, value);
  }

  public void setAbsoluteValue(int file_index, double value) {
    msparserPINVOKE.ms_ms1quant_match_component_setAbsoluteValue__SWIG_1(swigCPtr, file_index, value);
  }

  public bool hasMatchedRho(int file_index) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasMatchedRho__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public bool hasMatchedRho() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasMatchedRho__SWIG_1(swigCPtr);
    return ret;
  }

  public double getMatchedRho(int file_index) {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getMatchedRho__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public double getMatchedRho() {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getMatchedRho__SWIG_1(swigCPtr);
    return ret;
  }

  public void setMatchedRho(int file_index, double value) {
    msparserPINVOKE.ms_ms1quant_match_component_setMatchedRho(swigCPtr, file_index, value);
  }

  public bool hasMatchedFraction(int file_index) {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasMatchedFraction__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public bool hasMatchedFraction() {
    bool ret = msparserPINVOKE.ms_ms1quant_match_component_hasMatchedFraction__SWIG_1(swigCPtr);
    return ret;
  }

  public double getMatchedFraction(int file_index) {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getMatchedFraction__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public double getMatchedFraction() {
    double ret = msparserPINVOKE.ms_ms1quant_match_component_getMatchedFraction__SWIG_1(swigCPtr);
    return ret;
  }

  public void setMatchedFraction(int file_index, double value) {
    msparserPINVOKE.ms_ms1quant_match_component_setMatchedFraction(swigCPtr, file_index, value);
  }

  public ms_xic getXic(int file_index) {
    // The returned ms_xic is built with ownership true, so disposing it deletes the native object
    // it wraps.
    ms_xic ret = new ms_xic(msparserPINVOKE.ms_ms1quant_match_component_getXic__SWIG_0(swigCPtr, file_index), true);
    return ret;
  }

  public ms_xic getXic() {
    ms_xic ret = new ms_xic(msparserPINVOKE.ms_ms1quant_match_component_getXic__SWIG_1(swigCPtr), true);
    return ret;
  }

  public ms_xic getXicPtr(int file_index) {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_component_getXicPtr__SWIG_0(swigCPtr, file_index);
    // Unlike getXic, ownership is false, so disposing the result never deletes the native object;
    // a zero pointer yields null.
    ms_xic ret = (cPtr == IntPtr.Zero) ? null : new ms_xic(cPtr, false);
    return ret;
  }

  public ms_xic getXicPtr() {
    IntPtr cPtr = msparserPINVOKE.ms_ms1quant_match_component_getXicPtr__SWIG_1(swigCPtr);
    ms_xic ret = (cPtr == IntPtr.Zero) ? null : new ms_xic(cPtr, false);
    return ret;
  }

  public int getNumRanges(int file_index) {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getNumRanges__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public int getNumRanges() {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getNumRanges__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Here the lone int is a range index, not a file index as in the other one-argument getters; the
  /// two-int overload takes file_index first.
  /// </summary>
  public ms_ms1quant_match_range getRange(int index) {
    ms_ms1quant_match_range ret = new ms_ms1quant_match_range(msparserPINVOKE.ms_ms1quant_match_component_getRange__SWIG_0(swigCPtr, index), true);
    return ret;
  }

  public ms_ms1quant_match_range getRange(int file_index, int index) {
    ms_ms1quant_match_range ret = new ms_ms1quant_match_range(msparserPINVOKE.ms_ms1quant_match_component_getRange__SWIG_1(swigCPtr, file_index, index), true);
    return ret;
  }

  public void setRanges(SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_range_t ranges) {
    msparserPINVOKE.ms_ms1quant_match_component_setRanges__SWIG_0(swigCPtr, SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_range_t.getCPtr(ranges));
    // A null ranges argument reaches native code as a null pointer through getCPtr, and any error
    // raised there is rethrown here.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setRanges(int file_index, SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_range_t ranges) {
    msparserPINVOKE.ms_ms1quant_match_component_setRanges__SWIG_1(swigCPtr, file_index, SWIGTYPE_p_std__vectorT_quasanix__ms_ms1quant_match_range_t.getCPtr(ranges));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getNumPeptides(int file_index) {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getNumPeptides__SWIG_0(swigCPtr, file_index);
    return ret;
  }

  public int getNumPeptides() {
    int ret = msparserPINVOKE.ms_ms1quant_match_component_getNumPeptides__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both out values are filled by one native call. As with getRange, the one-int form takes only
  /// an index, and the two-int form puts file_index first.
  /// </summary>
  public void getPeptideKey(int index, out int OUTPUT, out int arg2) {
    msparserPINVOKE.ms_ms1quant_match_component_getPeptideKey__SWIG_0(swigCPtr, index, out OUTPUT, out arg2);
  }

  public void getPeptideKey(int file_index, int index, out int OUTPUT, out int arg3) {
    msparserPINVOKE.ms_ms1quant_match_component_getPeptideKey__SWIG_1(swigCPtr, file_index, index, out OUTPUT, out arg3);
  }

}

}

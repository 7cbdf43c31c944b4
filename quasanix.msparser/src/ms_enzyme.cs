/*
 * Wraps a native enzyme definition: a list of cutters, each pairing a cleave string and a restrict
 * string with an N- or C-terminal type, plus a title and semi-specific and independent flags. Each
 * method forwards to a native call through swigCPtr. The cutter type enum is passed as its integer
 * value and cast back when read.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_enzyme : ms_customproperty {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer converted by the upcast call to its own native type, while
  /// this class keeps the original pointer for enzyme calls.
  /// </summary>
  internal ms_enzyme(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_enzyme_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_enzyme obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership: the flag is cleared before Dispose so the native enzyme is not deleted,
  /// and the old handle is returned; it throws if the memory was not owned.
  /// </summary>
  internal static HandleRef swigRelease(ms_enzyme obj) {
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
  /// Deletes through the enzyme's own native destructor. It clears the inherited swigCMemOwn flag
  /// first, so base.Dispose sees the memory as no longer owned.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_enzyme(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_enzyme() : this(msparserPINVOKE.new_ms_enzyme__SWIG_0(), true) {
  }

  /// <summary>
  /// Copy constructor; the pending-exception check rethrows any error raised by the native copy as
  /// a managed exception.
  /// </summary>
  public ms_enzyme(ms_enzyme src) : this(msparserPINVOKE.new_ms_enzyme__SWIG_1(ms_enzyme.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_enzyme_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_enzyme right) {
    msparserPINVOKE.ms_enzyme_copyFrom(swigCPtr, ms_enzyme.getCPtr(right));
  }

  public bool isValid() {
    bool ret = msparserPINVOKE.ms_enzyme_isValid(swigCPtr);
    return ret;
  }

  public bool verifyEnzyme(ms_errs errObj) {
    bool ret = msparserPINVOKE.ms_enzyme_verifyEnzyme(swigCPtr, ms_errs.getCPtr(errObj));
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_enzyme_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string str) {
    msparserPINVOKE.ms_enzyme_setTitle(swigCPtr, str);
  }

  public bool isSemiSpecific() {
    bool ret = msparserPINVOKE.ms_enzyme_isSemiSpecific(swigCPtr);
    return ret;
  }

  public void setSemiSpecific(bool value) {
    msparserPINVOKE.ms_enzyme_setSemiSpecific(swigCPtr, value);
  }

  public bool isIndependent() {
    bool ret = msparserPINVOKE.ms_enzyme_isIndependent(swigCPtr);
    return ret;
  }

  public void setIndependent(bool bit) {
    msparserPINVOKE.ms_enzyme_setIndependent(swigCPtr, bit);
  }

  public int getNumberOfCutters() {
    int ret = msparserPINVOKE.ms_enzyme_getNumberOfCutters(swigCPtr);
    return ret;
  }

  public void clearAllCutters() {
    msparserPINVOKE.ms_enzyme_clearAllCutters(swigCPtr);
  }

  /// <summary>
  /// type is sent as its integer value: 0 is undefined, 1 is N-terminal and 2 is C-terminal.
  /// </summary>
  public void addCutter(ms_enzyme.cuttertype type, string cleaveAtStr, string restrictStr) {
    msparserPINVOKE.ms_enzyme_addCutter(swigCPtr, (int)type, cleaveAtStr, restrictStr);
  }

  public ms_enzyme.cuttertype getCutterType(int cutterNum) {
    ms_enzyme.cuttertype ret = (ms_enzyme.cuttertype)msparserPINVOKE.ms_enzyme_getCutterType(swigCPtr, cutterNum);
    return ret;
  }

  public string getCleave(int cutterNum) {
    string ret = msparserPINVOKE.ms_enzyme_getCleave(swigCPtr, cutterNum);
    return ret;
  }

  public string getRestrict(int cutterNum) {
    string ret = msparserPINVOKE.ms_enzyme_getRestrict(swigCPtr, cutterNum);
    return ret;
  }

  public bool canCleave(int cutterNum, char leftResidue, char rightResidue) {
    bool ret = msparserPINVOKE.ms_enzyme_canCleave(swigCPtr, cutterNum, leftResidue, rightResidue);
    return ret;
  }

  public enum cuttertype {
    UNDEFINED_CUTTER = 0,
    NTERM_CUTTER = 1,
    CTERM_CUTTER = 2
  }
}
}

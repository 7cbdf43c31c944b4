/*
 * Wraps a native fragment object in a managed class. Each instance holds a handle to the native
 * object and a flag that says whether this wrapper must delete it, and every query or setter
 * forwards that handle to a matching entry point in msparserPINVOKE. The public constructors
 * create a new native object and own it, while the internal constructor lets other wrappers such
 * as ms_fragmentvector hand out views that they keep owning. Disposal, whether explicit or from
 * the finalizer, deletes the native object once if owned and then zeroes the handle. A few calls
 * check for an exception pending from the native side and rethrow it in managed code.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_fragment : IDisposable {
  /// <summary>
  /// Native pointer, with this object recorded as its owner so the wrapper stays reachable for the
  /// length of each native call. It becomes a zero handle once disposed.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when Dispose must delete the native object. False for views handed out by another wrapper
  /// and after ownership has been released.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Wraps an existing native pointer. With cMemoryOwn false this is a non-owning view, as
  /// ms_fragmentvector.getFragmentByNumber creates; with true, this wrapper deletes the pointer
  /// when disposed.
  /// </summary>
  internal ms_fragment(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Used whenever a fragment is passed to native code. A null wrapper becomes a zero handle, so
  /// the native side receives a null pointer instead of a NullReferenceException being thrown here.
  /// </summary>
  internal static HandleRef getCPtr(ms_fragment obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The handle is copied first, and the flag
  /// is cleared so the following Dispose only zeroes this wrapper's handle without deleting
  /// anything; then the copied handle is returned. A null argument returns a zero handle, and a
  /// non-owning wrapper throws because it has nothing to give up.
  /// </summary>
  internal static HandleRef swigRelease(ms_fragment obj) {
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
  /// Runs only if Dispose() was never called, because Dispose() suppresses finalization.
  /// </summary>
  ~ms_fragment() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // Finalization is suppressed after cleanup, so the native delete cannot run a second time from
    // the finalizer.
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Repeated calls are harmless: the first call deletes the native object if owned and zeroes the
  /// handle, and any later call finds a zero handle and does nothing. A non-owning wrapper only
  /// drops its handle and leaves the native object to its owner.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete, so nothing that follows can treat this wrapper
          // as still owning a freed pointer.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fragment(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Allocates a new native fragment and owns it.
  /// </summary>
  public ms_fragment() : this(msparserPINVOKE.new_ms_fragment__SWIG_0(), true) {
  }

  /// <summary>
  /// A native copy of src is made and owned here. A null src is passed as a null pointer, and any
  /// native exception raised during the copy is rethrown before the object is used.
  /// </summary>
  public ms_fragment(ms_fragment src) : this(msparserPINVOKE.new_ms_fragment__SWIG_1(ms_fragment.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies src's state into this object's existing native object. The ownership of neither wrapper
  /// changes.
  /// </summary>
  public void copyFrom(ms_fragment src) {
    msparserPINVOKE.ms_fragment_copyFrom(swigCPtr, ms_fragment.getCPtr(src));
  }

  /// <summary>
  /// The constructors from here on differ in their leading identifier (series ID, series name,
  /// residue character or none), in whether a PSM component is given, and in how many trailing
  /// values are supplied. Each shorter form calls its own native entry point without the omitted
  /// trailing arguments, and every form creates an owned native object.
  /// </summary>
  public ms_fragment(int seriesID, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_2(seriesID, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_3(seriesID, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_4(seriesID, massValue, nlValue, col, chargeState), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, int col) : this(msparserPINVOKE.new_ms_fragment__SWIG_5(seriesID, massValue, nlValue, col), true) {
  }

  /// <summary>
  /// The PSM enum reaches native code as its int value.
  /// </summary>
  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_6((int)psmComponent, seriesID, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_7((int)psmComponent, seriesID, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_8((int)psmComponent, seriesID, massValue, nlValue, col, chargeState), true) {
  }

  public ms_fragment(string seriesName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_9(seriesName, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(string seriesName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_10(seriesName, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(string seriesName, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_11(seriesName, massValue, nlValue, col, chargeState), true) {
  }

  public ms_fragment(string seriesName, double massValue, double nlValue, int col) : this(msparserPINVOKE.new_ms_fragment__SWIG_12(seriesName, massValue, nlValue, col), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, string seriesName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_13((int)psmComponent, seriesName, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, string seriesName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_14((int)psmComponent, seriesName, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, string seriesName, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_15((int)psmComponent, seriesName, massValue, nlValue, col, chargeState), true) {
  }

  /// <summary>
  /// The peptide-string forms take startPos and endPos in place of col.
  /// </summary>
  public ms_fragment(int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_16(seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_17(seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_18(seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState), true) {
  }

  public ms_fragment(int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos) : this(msparserPINVOKE.new_ms_fragment__SWIG_19(seriesID, massValue, nlValue, peptideStr, startPos, endPos), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_20((int)psmComponent, seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_21((int)psmComponent, seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, int seriesID, double massValue, double nlValue, string peptideStr, int startPos, int endPos, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_22((int)psmComponent, seriesID, massValue, nlValue, peptideStr, startPos, endPos, chargeState), true) {
  }

  public ms_fragment(char residueName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_23(residueName, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(char residueName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_24(residueName, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(char residueName, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_25(residueName, massValue, nlValue, col, chargeState), true) {
  }

  public ms_fragment(char residueName, double massValue, double nlValue, int col) : this(msparserPINVOKE.new_ms_fragment__SWIG_26(residueName, massValue, nlValue, col), true) {
  }

  /// <summary>
  /// This is the shortest residue form: residue, mass and neutral loss only.
  /// </summary>
  public ms_fragment(char residueName, double massValue, double nlValue) : this(msparserPINVOKE.new_ms_fragment__SWIG_27(residueName, massValue, nlValue), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, char residueName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_28((int)psmComponent, residueName, massValue, nlValue, col, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, char residueName, double massValue, double nlValue, int col, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_29((int)psmComponent, residueName, massValue, nlValue, col, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(ms_peptide.PSM psmComponent, char residueName, double massValue, double nlValue, int col, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_30((int)psmComponent, residueName, massValue, nlValue, col, chargeState), true) {
  }

  /// <summary>
  /// These forms carry no series or residue identifier and start at massValue.
  /// </summary>
  public ms_fragment(double massValue, double nlValue, int chargeState, double matchedExptMass, double matchedExptIntensity) : this(msparserPINVOKE.new_ms_fragment__SWIG_31(massValue, nlValue, chargeState, matchedExptMass, matchedExptIntensity), true) {
  }

  public ms_fragment(double massValue, double nlValue, int chargeState, double matchedExptMass) : this(msparserPINVOKE.new_ms_fragment__SWIG_32(massValue, nlValue, chargeState, matchedExptMass), true) {
  }

  public ms_fragment(double massValue, double nlValue, int chargeState) : this(msparserPINVOKE.new_ms_fragment__SWIG_33(massValue, nlValue, chargeState), true) {
  }

  /// <summary>
  /// Each query below forwards the handle and returns the native result unchanged. After Dispose
  /// the handle is zero, so the native call receives a null pointer.
  /// </summary>
  public bool isFromAlpha() {
    bool ret = msparserPINVOKE.ms_fragment_isFromAlpha(swigCPtr);
    return ret;
  }

  public bool isFromBeta() {
    bool ret = msparserPINVOKE.ms_fragment_isFromBeta(swigCPtr);
    return ret;
  }

  public bool isRegular() {
    bool ret = msparserPINVOKE.ms_fragment_isRegular(swigCPtr);
    return ret;
  }

  public bool isNTerminal() {
    bool ret = msparserPINVOKE.ms_fragment_isNTerminal(swigCPtr);
    return ret;
  }

  public bool isCTerminal() {
    bool ret = msparserPINVOKE.ms_fragment_isCTerminal(swigCPtr);
    return ret;
  }

  public bool isInternal() {
    bool ret = msparserPINVOKE.ms_fragment_isInternal(swigCPtr);
    return ret;
  }

  public bool isImmonium() {
    bool ret = msparserPINVOKE.ms_fragment_isImmonium(swigCPtr);
    return ret;
  }

  public bool isPrecursorNL() {
    bool ret = msparserPINVOKE.ms_fragment_isPrecursorNL(swigCPtr);
    return ret;
  }

  public double getMass() {
    double ret = msparserPINVOKE.ms_fragment_getMass(swigCPtr);
    return ret;
  }

  public double getNeutralLoss() {
    double ret = msparserPINVOKE.ms_fragment_getNeutralLoss(swigCPtr);
    return ret;
  }

  /// <summary>
  /// fmt is sent as its int value: 0 for LABEL_FORMAT_TRADITIONAL and 1 for
  /// LABEL_FORMAT_PEPTIDE_VIEW.
  /// </summary>
  public string getLabel(ms_fragment.LABEL_FORMAT fmt) {
    string ret = msparserPINVOKE.ms_fragment_getLabel__SWIG_0(swigCPtr, (int)fmt);
    return ret;
  }

  /// <summary>
  /// Calls a separate native overload that takes no format argument, so the format is chosen on the
  /// native side.
  /// </summary>
  public string getLabel() {
    string ret = msparserPINVOKE.ms_fragment_getLabel__SWIG_1(swigCPtr);
    return ret;
  }

  public string getPeptideSubstring() {
    string ret = msparserPINVOKE.ms_fragment_getPeptideSubstring(swigCPtr);
    return ret;
  }

  public string getSeriesName() {
    string ret = msparserPINVOKE.ms_fragment_getSeriesName(swigCPtr);
    return ret;
  }

  public int getColumn() {
    int ret = msparserPINVOKE.ms_fragment_getColumn(swigCPtr);
    return ret;
  }

  public int getStart() {
    int ret = msparserPINVOKE.ms_fragment_getStart(swigCPtr);
    return ret;
  }

  public int getEnd() {
    int ret = msparserPINVOKE.ms_fragment_getEnd(swigCPtr);
    return ret;
  }

  public int getCharge() {
    int ret = msparserPINVOKE.ms_fragment_getCharge(swigCPtr);
    return ret;
  }

  public void clearMatchedIon() {
    msparserPINVOKE.ms_fragment_clearMatchedIon(swigCPtr);
  }

  /// <summary>
  /// Mass and intensity are passed straight through, with no range check on the managed side.
  /// </summary>
  public void setMatchedIon(double mass, double intensity) {
    msparserPINVOKE.ms_fragment_setMatchedIon(swigCPtr, mass, intensity);
  }

  public double getMatchedIonMass() {
    double ret = msparserPINVOKE.ms_fragment_getMatchedIonMass(swigCPtr);
    return ret;
  }

  public double getMatchedIonIntensity() {
    double ret = msparserPINVOKE.ms_fragment_getMatchedIonIntensity(swigCPtr);
    return ret;
  }

  /// <summary>
  /// masses and intensities are native double vectors passed by handle, so the native call works on
  /// the caller's own vectors; a null vector becomes a null pointer. Any native exception pending
  /// after the call is rethrown here before the int result is returned.
  /// </summary>
  public int getAllMatchedIons(vectord masses, vectord intensities) {
    int ret = msparserPINVOKE.ms_fragment_getAllMatchedIons(swigCPtr, vectord.getCPtr(masses), vectord.getCPtr(intensities));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// getLabel sends these values to native code as ints, so changing them would change which format
  /// is requested.
  /// </summary>
  public enum LABEL_FORMAT {
    LABEL_FORMAT_TRADITIONAL = 0,
    LABEL_FORMAT_PEPTIDE_VIEW = 1
  }
}

}

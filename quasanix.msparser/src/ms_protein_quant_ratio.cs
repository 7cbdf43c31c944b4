/*
 * Wraps a native protein quantitation ratio record in a managed IDisposable object that reaches it
 * through a HandleRef. The public constructors and the static fromSerialisedString create a native
 * record that the wrapper then owns. Each getter forwards to a msparserPINVOKE entry with the
 * stored handle and returns the result unchanged. swigCMemOwn tracks ownership: Dispose, the
 * finalizer and swigRelease each clear it, and only an owning wrapper deletes the native record.
 * Calls that can raise a native error check SWIGPendingException afterwards and rethrow the error
 * as a managed exception.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_protein_quant_ratio : IDisposable {
  /// <summary>
  /// Native address of the record, zeroed on disposal. Because it is a HandleRef, this wrapper
  /// stays reachable during each native call that receives it.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native record. It is protected so derived wrappers can
  /// read and clear it.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_protein_quant_ratio(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Maps a null wrapper to a zero handle, so callers such as the copy constructor can pass null
  /// without a null-reference error.
  /// </summary>
  internal static HandleRef getCPtr(ms_protein_quant_ratio obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers the native pointer to a caller that will own it. The pointer is read first, then
  /// ownership is cleared, so Dispose only zeroes the handle and deletes nothing. The returned
  /// HandleRef therefore still holds the address. A null wrapper yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_protein_quant_ratio obj) {
    HandleRef ptr = new HandleRef(null, IntPtr.Zero);

    if (obj != null) {
      // A wrapper that does not own its record cannot give it away, so this throws instead of
      // returning a pointer.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
    }
    return ptr;
  }

  /// <summary>
  /// Runs only if Dispose was never called, because Dispose suppresses finalization.
  /// </summary>
  ~ms_protein_quant_ratio() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Repeat calls do nothing once the handle is zero. The lock serialises concurrent Dispose calls
  /// on one wrapper. Ownership is cleared before the native delete, so the delete runs at most
  /// once. The disposing flag is not read here.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_protein_quant_ratio(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Each constructor builds the native record first, then checks for an exception the native side
  /// recorded and rethrows it as a managed exception.
  /// </summary>
  public ms_protein_quant_ratio(string accession, int dbIdx, string ratioName) : this(msparserPINVOKE.new_ms_protein_quant_ratio__SWIG_0(accession, dbIdx, ratioName), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_protein_quant_ratio(string accession, int dbIdx, string ratioName, double value, double stdev, double stderror, double hypothesisPvalue, double normalityPvalue, uint sampleSize) : this(msparserPINVOKE.new_ms_protein_quant_ratio__SWIG_1(accession, dbIdx, ratioName, value, stdev, stderror, hypothesisPvalue, normalityPvalue, sampleSize), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The new wrapper owns the native record created from src. A null src reaches the native side as
  /// a zero handle.
  /// </summary>
  public ms_protein_quant_ratio(ms_protein_quant_ratio src) : this(msparserPINVOKE.new_ms_protein_quant_ratio__SWIG_2(ms_protein_quant_ratio.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Copies into the existing native record. Unlike the constructors, it does no pending-exception
  /// check.
  /// </summary>
  public void copyFrom(ms_protein_quant_ratio src) {
    msparserPINVOKE.ms_protein_quant_ratio_copyFrom(swigCPtr, ms_protein_quant_ratio.getCPtr(src));
  }

  public bool isMissing() {
    bool ret = msparserPINVOKE.ms_protein_quant_ratio_isMissing(swigCPtr);
    return ret;
  }

  public string getAccession() {
    string ret = msparserPINVOKE.ms_protein_quant_ratio_getAccession(swigCPtr);
    return ret;
  }

  public int getDB() {
    int ret = msparserPINVOKE.ms_protein_quant_ratio_getDB(swigCPtr);
    return ret;
  }

  public string getRatioName() {
    string ret = msparserPINVOKE.ms_protein_quant_ratio_getRatioName(swigCPtr);
    return ret;
  }

  public double getValue() {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getValue(swigCPtr);
    return ret;
  }

  public uint getSampleSize() {
    uint ret = msparserPINVOKE.ms_protein_quant_ratio_getSampleSize(swigCPtr);
    return ret;
  }

  public double getStandardDeviation() {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getStandardDeviation__SWIG_0(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The overloads with whyUnavailable call a separate native entry that also sets this out string,
  /// and they check for a pending native exception. The plain overloads do neither. Standard error
  /// and both p-values follow the same split.
  /// </summary>
  public double getStandardDeviation(out string whyUnavailable) {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getStandardDeviation__SWIG_1(swigCPtr, out whyUnavailable);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getStandardError() {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getStandardError__SWIG_0(swigCPtr);
    return ret;
  }

  public double getStandardError(out string whyUnavailable) {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getStandardError__SWIG_1(swigCPtr, out whyUnavailable);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The returned vector is wrapped with ownership, so disposing it frees its native storage, and
  /// each call returns a new wrapper. The skipped, outlier and excluded key getters work the same
  /// way.
  /// </summary>
  public ms_peptide_quant_key_vector getActiveKeys() {
    ms_peptide_quant_key_vector ret = new ms_peptide_quant_key_vector(msparserPINVOKE.ms_protein_quant_ratio_getActiveKeys(swigCPtr), true);
    return ret;
  }

  public ms_peptide_quant_key_vector getSkippedKeys() {
    ms_peptide_quant_key_vector ret = new ms_peptide_quant_key_vector(msparserPINVOKE.ms_protein_quant_ratio_getSkippedKeys(swigCPtr), true);
    return ret;
  }

  public ms_peptide_quant_key_vector getOutlierKeys() {
    ms_peptide_quant_key_vector ret = new ms_peptide_quant_key_vector(msparserPINVOKE.ms_protein_quant_ratio_getOutlierKeys(swigCPtr), true);
    return ret;
  }

  public ms_peptide_quant_key_vector getExcludedKeys() {
    ms_peptide_quant_key_vector ret = new ms_peptide_quant_key_vector(msparserPINVOKE.ms_protein_quant_ratio_getExcludedKeys(swigCPtr), true);
    return ret;
  }

  public double getHypothesisPvalue() {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getHypothesisPvalue__SWIG_0(swigCPtr);
    return ret;
  }

  public double getHypothesisPvalue(out string whyUnavailable) {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getHypothesisPvalue__SWIG_1(swigCPtr, out whyUnavailable);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The threshold overload and the no-argument overload call distinct native entries, and the
  /// no-argument entry receives no threshold at all. isLogNormal has the same pair.
  /// </summary>
  public bool isSignificant(double threshold) {
    bool ret = msparserPINVOKE.ms_protein_quant_ratio_isSignificant__SWIG_0(swigCPtr, threshold);
    return ret;
  }

  public bool isSignificant() {
    bool ret = msparserPINVOKE.ms_protein_quant_ratio_isSignificant__SWIG_1(swigCPtr);
    return ret;
  }

  public double getNormalityPvalue() {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getNormalityPvalue__SWIG_0(swigCPtr);
    return ret;
  }

  public double getNormalityPvalue(out string whyUnavailable) {
    double ret = msparserPINVOKE.ms_protein_quant_ratio_getNormalityPvalue__SWIG_1(swigCPtr, out whyUnavailable);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isLogNormal(double threshold) {
    bool ret = msparserPINVOKE.ms_protein_quant_ratio_isLogNormal__SWIG_0(swigCPtr, threshold);
    return ret;
  }

  public bool isLogNormal() {
    bool ret = msparserPINVOKE.ms_protein_quant_ratio_isLogNormal__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static factory. The native result is wrapped with ownership before the pending check, which
  /// then rethrows any error raised while reading serialisedStr.
  /// </summary>
  public static ms_protein_quant_ratio fromSerialisedString(string serialisedStr) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_protein_quant_ratio_fromSerialisedString(serialisedStr), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Counterpart of fromSerialisedString. serialisationFormatVersion is static and needs no
  /// instance.
  /// </summary>
  public string serialise() {
    string ret = msparserPINVOKE.ms_protein_quant_ratio_serialise(swigCPtr);
    return ret;
  }

  public static string serialisationFormatVersion() {
    string ret = msparserPINVOKE.ms_protein_quant_ratio_serialisationFormatVersion();
    return ret;
  }
}

}

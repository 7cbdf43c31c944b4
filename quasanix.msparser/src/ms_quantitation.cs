/*
 * Wraps the native quantitation object, an ms_errors subtype, exposing peptide and protein ratio
 * queries, outlier and normalisation settings, and header and raw-file fields as calls through
 * msparserPINVOKE. Many methods are virtual so ms_customquantitation can redirect them to its own
 * native entry points. Results come back either as new wrappers built with ownership, such as
 * ratios, vectors and key lists, or as wrappers built without ownership, for the quantitation
 * method and progress info. Most calls check for a pending native exception and rethrow it before
 * returning.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_quantitation : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// The upcast pointer goes to ms_errors while swigCPtr keeps the quantitation pointer used by
  /// every call in this class.
  /// </summary>
  internal ms_quantitation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quantitation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quantitation obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// For an ms_customquantitation the flag is already false when this runs, so only the handle is
  /// zeroed and the native object is not deleted again.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quantitation(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Throws if this wrapper is not the owner; on success the returned handle still points at a live
  /// native object, since ownership is cleared before Dispose.
  /// </summary>
  internal static HandleRef swigRelease(ms_quantitation obj) {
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
  /// Virtual, so on an ms_customquantitation the call reaches that type's native function; this
  /// version calls the ms_quantitation one.
  /// </summary>
  public virtual bool hasPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    bool ret = msparserPINVOKE.ms_quantitation_hasPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual ms_peptide_quant_ratio getPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    ms_peptide_quant_ratio ret = new ms_peptide_quant_ratio(msparserPINVOKE.ms_quantitation_getPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual void setPeptideRatioIncluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_quantitation_setPeptideRatioIncluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual void setPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_quantitation_setPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual bool isPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    bool ret = msparserPINVOKE.ms_quantitation_isPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// setQuantOutliers, setMinNumPeptides, setProteinRatioType and the two clear methods below have
  /// no pending-exception check, so native errors from them are not rethrown by these methods.
  /// </summary>
  public virtual void setQuantOutliers(ms_quant_outliers arg0) {
    msparserPINVOKE.ms_quantitation_setQuantOutliers(swigCPtr, ms_quant_outliers.getCPtr(arg0));
  }

  public void setMinNumPeptides(int value) {
    msparserPINVOKE.ms_quantitation_setMinNumPeptides(swigCPtr, value);
  }

  public virtual void setProteinRatioType(string value) {
    msparserPINVOKE.ms_quantitation_setProteinRatioType(swigCPtr, value);
  }

  public ms_quant_method getQuantitationMethod() {
    // Passing false marks the returned wrapper as non-owning, so its Dispose does not delete the
    // native method object; getProgressInfo does the same.
    ms_quant_method ret = new ms_quant_method(msparserPINVOKE.ms_quantitation_getQuantitationMethod(swigCPtr), false);
    return ret;
  }

  public virtual ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_quantitation_getProteinRatio__SWIG_0(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// includeKeys and excludeKeys reach native code as handles, with null vectors mapped to zero
  /// handles by getCPtr.
  /// </summary>
  public virtual ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector includeKeys, ms_peptide_quant_key_vector excludeKeys) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_quantitation_getProteinRatio__SWIG_1(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(includeKeys), ms_peptide_quant_key_vector.getCPtr(excludeKeys)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual vectord getAllProteinRatios(string accession, int dbIdx, string ratioName) {
    // The vectord is built with ownership true, so disposing it frees the native vector returned
    // for this call.
    vectord ret = new vectord(msparserPINVOKE.ms_quantitation_getAllProteinRatios(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t getAllProteinRatioFlags(string accession, int dbIdx, string ratioName) {
    // The flags come back as an opaque nested bool vector pointer type, owned by the returned
    // wrapper.
    SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t ret = new SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t(msparserPINVOKE.ms_quantitation_getAllProteinRatioFlags(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the keys under the accession and dbIdx pair as an owning key vector;
  /// ms_customquantitation adds and removes keys under the same pair.
  /// </summary>
  public ms_peptide_quant_key_vector getPeptideQuantKeys(string accession, int dbIdx) {
    ms_peptide_quant_key_vector ret = new ms_peptide_quant_key_vector(msparserPINVOKE.ms_quantitation_getPeptideQuantKeys(swigCPtr, accession, dbIdx), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Normalisation bases are addressed by ratio name in the get, set and remove calls below; the
  /// remove call without arguments takes no name and runs no exception check.
  /// </summary>
  public double getPeptideRatioNormalisationBase(string ratioName) {
    double ret = msparserPINVOKE.ms_quantitation_getPeptideRatioNormalisationBase(swigCPtr, ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void setPeptideRatioNormalisationBase(string ratioName, double b) {
    msparserPINVOKE.ms_quantitation_setPeptideRatioNormalisationBase(swigCPtr, ratioName, b);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removePeptideRatioNormalisationBase(string ratioName) {
    msparserPINVOKE.ms_quantitation_removePeptideRatioNormalisationBase(swigCPtr, ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removePeptideRatioNormalisationBases() {
    msparserPINVOKE.ms_quantitation_removePeptideRatioNormalisationBases(swigCPtr);
  }

  public ms_progress_info getProgressInfo() {
    ms_progress_info ret = new ms_progress_info(msparserPINVOKE.ms_quantitation_getProgressInfo(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Raw file fields take a numeric id in addition to name and value, header fields take only name
  /// and value, and each kind has its own clear call.
  /// </summary>
  public void addRawFileField(uint id, string name, string value) {
    msparserPINVOKE.ms_quantitation_addRawFileField(swigCPtr, id, name, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void addHeaderField(string name, string value) {
    msparserPINVOKE.ms_quantitation_addHeaderField(swigCPtr, name, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearHeaderFields() {
    msparserPINVOKE.ms_quantitation_clearHeaderFields(swigCPtr);
  }

  public void clearRawFileFields() {
    msparserPINVOKE.ms_quantitation_clearRawFileFields(swigCPtr);
  }

  /// <summary>
  /// Virtual like the ratio methods; activeKeys is passed by handle, so a null vector reaches
  /// native code as a zero handle.
  /// </summary>
  public virtual int countDistinctPeptides(ms_peptide_quant_key_vector activeKeys) {
    int ret = msparserPINVOKE.ms_quantitation_countDistinctPeptides(swigCPtr, ms_peptide_quant_key_vector.getCPtr(activeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

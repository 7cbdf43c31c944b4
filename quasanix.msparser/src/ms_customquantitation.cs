/*
 * Wraps a native custom quantitation object that extends ms_quantitation, letting .NET code fill
 * it with peptide ratios and with peptide keys listed under accession and database index, then
 * query protein and average ratios. Overrides of the base's virtual methods send calls to this
 * type's own native entry points instead of the ms_quantitation ones, so a caller holding an
 * ms_quantitation reference still reaches this object's behaviour. Each call passes swigCPtr and
 * the argument handles, and most then rethrow any error the native side left pending.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_customquantitation : ms_quantitation {
  private HandleRef swigCPtr;

  /// <summary>
  /// Both handles refer to the same native object: the base gets the upcast pointer for inherited
  /// calls, and swigCPtr keeps this type's pointer.
  /// </summary>
  internal ms_customquantitation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_customquantitation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_customquantitation obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Only this Dispose deletes: it clears swigCMemOwn first, so ms_quantitation.Dispose, reached
  /// through base.Dispose and testing the same flag, merely zeroes its own handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_customquantitation(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The pointer is read before Dispose zeroes swigCPtr, and ownership is cleared first so Dispose
  /// leaves the native object alive for whoever receives the returned handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_customquantitation obj) {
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

  public override bool hasPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    // The key travels as a handle; a null key becomes a zero handle, and any native error is
    // raised after the call rather than through the return value.
    bool ret = msparserPINVOKE.ms_customquantitation_hasPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override ms_peptide_quant_ratio getPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    // The returned ratio wrapper is constructed with ownership true, so disposing it frees the
    // native ratio it was given.
    ms_peptide_quant_ratio ret = new ms_peptide_quant_ratio(msparserPINVOKE.ms_customquantitation_getPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override bool isPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    bool ret = msparserPINVOKE.ms_customquantitation_isPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override void setPeptideRatioIncluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_customquantitation_setPeptideRatioIncluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override void setPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_customquantitation_setPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// No pending-exception check follows here or in setQuantOutliers, so these two setters report no
  /// native error to the caller.
  /// </summary>
  public override void setProteinRatioType(string value) {
    msparserPINVOKE.ms_customquantitation_setProteinRatioType(swigCPtr, value);
  }

  public override void setQuantOutliers(ms_quant_outliers arg0) {
    msparserPINVOKE.ms_customquantitation_setQuantOutliers(swigCPtr, ms_quant_outliers.getCPtr(arg0));
  }

  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_customquantitation_getProteinRatio__SWIG_0(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// includeKeys and excludeKeys are passed as handles; a null vector becomes a zero handle rather
  /// than an exception on the .NET side.
  /// </summary>
  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector includeKeys, ms_peptide_quant_key_vector excludeKeys) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_customquantitation_getProteinRatio__SWIG_1(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(includeKeys), ms_peptide_quant_key_vector.getCPtr(excludeKeys)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void addPeptideRatio(ms_peptide_quant_ratio ratio) {
    msparserPINVOKE.ms_customquantitation_addPeptideRatio(swigCPtr, ms_peptide_quant_ratio.getCPtr(ratio));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removePeptideRatio(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_customquantitation_removePeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Unlike removePeptideRatio above, this call runs no pending-exception check.
  /// </summary>
  public void clearPeptideRatios() {
    msparserPINVOKE.ms_customquantitation_clearPeptideRatios(swigCPtr);
  }

  /// <summary>
  /// The same accession and dbIdx pair is what removePeptideQuantKey and clearPeptideQuantKeys
  /// take, and what ms_quantitation.getPeptideQuantKeys reads back.
  /// </summary>
  public void addPeptideQuantKey(string accession, int dbIdx, ms_peptide_quant_key key) {
    msparserPINVOKE.ms_customquantitation_addPeptideQuantKey(swigCPtr, accession, dbIdx, ms_peptide_quant_key.getCPtr(key));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Two overloads take a key list: this one accepts the opaque vector pointer type, the next the
  /// ms_peptide_quant_key_vector wrapper, each routed to its own native overload.
  /// </summary>
  public void addPeptideQuantKeys(string accession, int dbIdx, SWIGTYPE_p_std__vectorT_quasanix__ms_peptide_quant_key_t keys) {
    msparserPINVOKE.ms_customquantitation_addPeptideQuantKeys__SWIG_0(swigCPtr, accession, dbIdx, SWIGTYPE_p_std__vectorT_quasanix__ms_peptide_quant_key_t.getCPtr(keys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void addPeptideQuantKeys(string accession, int dbIdx, ms_peptide_quant_key_vector keys) {
    msparserPINVOKE.ms_customquantitation_addPeptideQuantKeys__SWIG_1(swigCPtr, accession, dbIdx, ms_peptide_quant_key_vector.getCPtr(keys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removePeptideQuantKey(string accession, int dbIdx, ms_peptide_quant_key key) {
    msparserPINVOKE.ms_customquantitation_removePeptideQuantKey(swigCPtr, accession, dbIdx, ms_peptide_quant_key.getCPtr(key));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clearPeptideQuantKeys(string accession, int dbIdx) {
    msparserPINVOKE.ms_customquantitation_clearPeptideQuantKeys(swigCPtr, accession, dbIdx);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The three overloads differ only in their extra arguments, none, a key vector, or an accession
  /// and dbIdx pair, and each calls a separate native overload with the ratio name and average
  /// type.
  /// </summary>
  public double getUnnormalisedAveragePeptideRatio(string ratioName, string averageType) {
    double ret = msparserPINVOKE.ms_customquantitation_getUnnormalisedAveragePeptideRatio__SWIG_0(swigCPtr, ratioName, averageType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getUnnormalisedAveragePeptideRatio(string ratioName, string averageType, ms_peptide_quant_key_vector keys) {
    double ret = msparserPINVOKE.ms_customquantitation_getUnnormalisedAveragePeptideRatio__SWIG_1(swigCPtr, ratioName, averageType, ms_peptide_quant_key_vector.getCPtr(keys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getUnnormalisedAveragePeptideRatio(string ratioName, string averageType, string accession, int dbIdx) {
    double ret = msparserPINVOKE.ms_customquantitation_getUnnormalisedAveragePeptideRatio__SWIG_2(swigCPtr, ratioName, averageType, accession, dbIdx);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/**
 * Class to impute missing values in quantitative data
 * using one of the various imputation methods available.
 * /see ms_imputation_method
 */
public class ms_imputation : ms_errors {
  /// <summary>
  /// This handle points at the derived native object. The base class holds the upcast pointer to
  /// the same object.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// SWIGUpcast turns cPtr into the base-class address for ms_errors. Under C++ multiple
  /// inheritance that address can differ from cPtr.
  /// </summary>
  internal ms_imputation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_imputation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_imputation obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// This hides the base swigRelease rather than overriding it, so the static type at the call site
  /// decides which version runs.
  /// </summary>
  internal static new HandleRef swigRelease(ms_imputation obj) {
    if (obj == null) return new HandleRef(null, IntPtr.Zero);
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    HandleRef ptr = obj.swigCPtr;
    // With the flag cleared first, the Dispose below only drops the handle, and the caller takes
    // over ownership of ptr.
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // base.Dispose always runs after swigCMemOwn has been cleared here.
      base.Dispose(disposing);
    }
  }
  /// <summary>
  /// The values are 0, 1 and 2, passed as int to native code, so the order must match the native
  /// enum.
  /// </summary>
  public enum IMPUTATION_VARIABLE {
    IMPUTE_PROTEIN_RATIO, 
    IMPUTE_PEPTIDE_RATIO, 
    IMPUTE_RETENTION_TIME
  };

  /**
   * Constructor for data from MS1 quantitation.
   * /param[in] ms1quantitation Object containing MS1 data e.g. from the MS Quantitation Service
   * /param[in] m The imputation method.
   * /param[in] imputationVariableChoice Whether to impute protein ratios, peptide ratios or retention times.
   */
  public ms_imputation(ms_ms1quantitation ms1quantitation, ms_imputation_method m, ms_imputation.IMPUTATION_VARIABLE imputationVariableChoice) : this(msparserPINVOKE.new_ms_imputation__SWIG_0(ms_ms1quantitation.getCPtr(ms1quantitation), ms_imputation_method.getCPtr(m), (int)imputationVariableChoice), true) {
    // getCPtr does not change m's ownership flag, so the caller's ms_imputation_method wrapper
    // still controls that object's lifetime.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }
  /**
   * Constructor for data from MS2 quantitation.
   * /param[in] ms2quantitation Object containing MS2 data e.g. from the MS Quantitation Service
   * /param[in] m The imputation method.
   * /param[in] imputationVariableChoice Whether to impute protein ratios, peptide ratios or retention times.
   */
  public ms_imputation(ms_ms2quantitation ms2quantitation, ms_imputation_method m, ms_imputation.IMPUTATION_VARIABLE imputationVariableChoice) : this(msparserPINVOKE.new_ms_imputation__SWIG_1(ms_ms2quantitation.getCPtr(ms2quantitation), ms_imputation_method.getCPtr(m), (int)imputationVariableChoice), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }
  /**
   * Constructor for data already exported in ms_imputation_peptide_data objects.
   * /param[in] imputationPeptides Vector of peptides with data for imputation
   * /param[in] m The imputation method.
   */
  public ms_imputation(SWIGTYPE_p_std__vectorT_std__vectorT_quasanix__ms_imputation_peptide_data_t_t imputationPeptides, ms_imputation_method m) : this(msparserPINVOKE.new_ms_imputation__SWIG_2(SWIGTYPE_p_std__vectorT_std__vectorT_quasanix__ms_imputation_peptide_data_t_t.getCPtr(imputationPeptides), ms_imputation_method.getCPtr(m)), true) {
    // This overload takes no variable choice. Only the two quantitation constructors set it.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /**
   * Return whether the protein ratio, peptide ratio or retention time are being imputed.
   */
  public ms_imputation.IMPUTATION_VARIABLE getImputationVariableChoice() {
    ms_imputation.IMPUTATION_VARIABLE ret = (ms_imputation.IMPUTATION_VARIABLE)msparserPINVOKE.ms_imputation_getImputationVariableChoice(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute the protein ratio, peptide ratio or retention time.
   * /param imputationVariableChoiceIn
   */
  public void setImputationVariableChoice(ms_imputation.IMPUTATION_VARIABLE imputationVariableChoiceIn) {
    // Passed as a plain int, so any int cast to this enum reaches native code unchecked.
    msparserPINVOKE.ms_imputation_setImputationVariableChoice(swigCPtr, (int)imputationVariableChoiceIn);
  }

  /**
   * Whether to impute excluded MS1 peptides due to peptide fraction filtering
   * (excluded if the % of peptide intensity in the product ion window is less than the chosen value).
   */
  public bool getImputeMs1PeptideExcludedByFractionThr() {
    bool ret = msparserPINVOKE.ms_imputation_getImputeMs1PeptideExcludedByFractionThr(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute excluded MS1 peptides due to peptide fraction filtering
   * (excluded if the % of peptide intensity in the product ion window is less than the chosen value).
   * /param imputeMs1PeptideExcludedByFractionThr
   */
  public void setImputeMs1PeptideExcludedByFractionThr(bool imputeMs1PeptideExcludedByFractionThr) {
    msparserPINVOKE.ms_imputation_setImputeMs1PeptideExcludedByFractionThr(swigCPtr, imputeMs1PeptideExcludedByFractionThr);
  }

  /**
   * Whether to impute excluded MS1 peptides due to peptide correlation filtering
   * (excluded if the correlation between this peptide and other peptides is less than the chosen value).
   */
  public bool getImputeMs1PeptideExcludedByCorrelationThr() {
    bool ret = msparserPINVOKE.ms_imputation_getImputeMs1PeptideExcludedByCorrelationThr(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute excluded MS1 peptides due to peptide correlation filtering
   * (excluded if the correlation between this peptide and other peptides is less than the chosen value).
   * /param imputeMs1PeptideExcludedByCorrelationThr
   */
  public void setImputeMs1PeptideExcludedByCorrelationThr(bool imputeMs1PeptideExcludedByCorrelationThr) {
    msparserPINVOKE.ms_imputation_setImputeMs1PeptideExcludedByCorrelationThr(swigCPtr, imputeMs1PeptideExcludedByCorrelationThr);
  }

  /**
   * Whether to impute excluded MS1 peptides due to standard error filtering
   * (excluded if the standard error is less than the chosen value).
   */
  public bool getImputeMs1PeptideExcludedByStdErrThr() {
    bool ret = msparserPINVOKE.ms_imputation_getImputeMs1PeptideExcludedByStdErrThr(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute excluded MS1 peptides due to standard error filtering
   * (excluded if the standard error is less than the chosen value).
   * /param imputeMs1PeptideExcludedByStdErrThr
   */
  public void setImputeMs1PeptideExcludedByStdErrThr(bool imputeMs1PeptideExcludedByStdErrThr) {
    msparserPINVOKE.ms_imputation_setImputeMs1PeptideExcludedByStdErrThr(swigCPtr, imputeMs1PeptideExcludedByStdErrThr);
  }

  /**
   * Whether to impute MS1 peptide ratios below 1 (equivalent to heavy:light ratio below 0).
   */
  public bool getImputeMs1PeptideNegativeRatio() {
    bool ret = msparserPINVOKE.ms_imputation_getImputeMs1PeptideNegativeRatio(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute MS1 peptide ratios below 1 (equivalent to heavy:light ratio below 0).
   * /param imputeMs1PeptideNegativeRatio
   */
  public void setImputeMs1PeptideNegativeRatio(bool imputeMs1PeptideNegativeRatio) {
    msparserPINVOKE.ms_imputation_setImputeMs1PeptideNegativeRatio(swigCPtr, imputeMs1PeptideNegativeRatio);
  }

  /**
   * Whether to impute excluded MS2 peptides. Normally these ratios per peptide and spectrum are ignored.
   */
  public bool getImputeExcludedMs2PeptideRatios() {
    bool ret = msparserPINVOKE.ms_imputation_getImputeExcludedMs2PeptideRatios(swigCPtr);
    return ret;
  }

  /**
   * Choose whether to impute excluded MS2 peptides. Normally these ratios per peptide and spectrum are ignored.
   * /param imputeExcludedMs2PeptideRatios
   */
  public void setImputeExcludedMs2PeptideRatios(bool imputationMs2PeptideChoiceIn) {
    msparserPINVOKE.ms_imputation_setImputeExcludedMs2PeptideRatios(swigCPtr, imputationMs2PeptideChoiceIn);
  }

  /**
   * Carry out imputation.
   * The return value is a vector with an entry for each peptide/protein.
   * For each protein this first has the inferred normalisation ratio, followed by the
   * ratios for the peptides. A NaN indicates there is no need for imputation.
   * /return Inferred parameters from imputation.
   */
  public VecVecdouble impute() {
    // The wrapper owns the result. Example: a protein with two peptides gives a row of three
    // values, the inferred normalisation ratio followed by two peptide ratios. An entry of NaN
    // means no imputation was needed there.
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_imputation_impute(swigCPtr), true);
    return ret;
  }

}
}

/*
 * Wraps the native MS2 quantitation engine, built from a peptide summary and optionally a quant
 * method. It exposes peptide and protein ratios, inclusion and exclusion of peptide keys, per-file
 * and combined report-ratio definitions, intensity and ratio normalisation, and CDB and XML load
 * and save. Most members forward the stored pointer and then rethrow any pending native exception,
 * but simple setters, flag queries and the normalise calls skip that check. Returned objects are
 * either owned copies, such as ratios, vectors and name lists, or non-owning views, such as the
 * peptide summary and report-ratio definitions. The two report-ratio getters return null when the
 * native side returns a zero pointer.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms2quantitation : ms_quantitation {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base ms_quantitation is given the upcast pointer, while this class keeps the unconverted
  /// one for its own native calls.
  /// </summary>
  internal ms_ms2quantitation(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms2quantitation_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms2quantitation obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Same ownership hand-over as the other wrappers. The flag is cleared first so Dispose zeroes
  /// the handle without deleting the engine, and a non-owning wrapper throws instead.
  /// </summary>
  internal static HandleRef swigRelease(ms_ms2quantitation obj) {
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
  /// Deletes the native engine only when owned, under a lock on this wrapper. Because swigCMemOwn
  /// is inherited and already cleared when base.Dispose runs, the base class sees this wrapper as
  /// no longer owning anything.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms2quantitation(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Passes only the native pointer of pepsum, and a null pepsum becomes a zero pointer through
  /// getCPtr. Any native failure is rethrown before the constructor returns.
  /// </summary>
  public ms_ms2quantitation(ms_peptidesummary pepsum) : this(msparserPINVOKE.new_ms_ms2quantitation__SWIG_0(ms_peptidesummary.getCPtr(pepsum)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same as the one-argument constructor, but calls a different native constructor that also
  /// receives the pointer to qm.
  /// </summary>
  public ms_ms2quantitation(ms_peptidesummary pepsum, ms_quant_method qm) : this(msparserPINVOKE.new_ms_ms2quantitation__SWIG_1(ms_peptidesummary.getCPtr(pepsum), ms_quant_method.getCPtr(qm)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override bool hasPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_hasPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns an owned ratio wrapper whose Dispose frees the native ratio. The wrapper is built
  /// before the pending-exception check, so if a native error is pending it is dropped and never
  /// returned.
  /// </summary>
  public override ms_peptide_quant_ratio getPeptideRatio(ms_peptide_quant_key key, string ratioName) {
    ms_peptide_quant_ratio ret = new ms_peptide_quant_ratio(msparserPINVOKE.ms_ms2quantitation_getPeptideRatio(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Forwards the key and ratioName to the native engine, then rethrows any native error.
  /// setPeptideRatioExcluded and isPeptideRatioExcluded use the same key and name pair.
  /// </summary>
  public override void setPeptideRatioIncluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_ms2quantitation_setPeptideRatioIncluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override void setPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    msparserPINVOKE.ms_ms2quantitation_setPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override bool isPeptideRatioExcluded(ms_peptide_quant_key key, string ratioName) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_isPeptideRatioExcluded(swigCPtr, ms_peptide_quant_key.getCPtr(key), ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// No pending-exception check follows this call, so a native error is not turned into a managed
  /// exception here.
  /// </summary>
  public override void setProteinRatioType(string value) {
    msparserPINVOKE.ms_ms2quantitation_setProteinRatioType(swigCPtr, value);
  }

  /// <summary>
  /// Only the pointer of arg0 is passed, and its ownership flag is left unchanged. The caller's
  /// wrapper therefore still deletes its native object when disposed. setQuantNormalisation passes
  /// norm the same way.
  /// </summary>
  public override void setQuantOutliers(ms_quant_outliers arg0) {
    msparserPINVOKE.ms_ms2quantitation_setQuantOutliers(swigCPtr, ms_quant_outliers.getCPtr(arg0));
  }

  /// <summary>
  /// The protein is selected by accession together with dbIdx. The result is an owned wrapper, so
  /// the caller's Dispose frees the native ratio.
  /// </summary>
  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_ms2quantitation_getProteinRatio__SWIG_0(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// includeKeys and excludeKeys reach native code only as pointers, so a null vector arrives as a
  /// zero pointer. The vectors stay owned by the caller.
  /// </summary>
  public override ms_protein_quant_ratio getProteinRatio(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector includeKeys, ms_peptide_quant_key_vector excludeKeys) {
    ms_protein_quant_ratio ret = new ms_protein_quant_ratio(msparserPINVOKE.ms_ms2quantitation_getProteinRatio__SWIG_1(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(includeKeys), ms_peptide_quant_key_vector.getCPtr(excludeKeys)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Unlike the constructor argument, this view is created without ownership, so disposing it
  /// leaves the native peptide summary in place.
  /// </summary>
  public ms_peptidesummary getPeptideSummary() {
    ms_peptidesummary ret = new ms_peptidesummary(msparserPINVOKE.ms_ms2quantitation_getPeptideSummary(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// The caller supplies the ratios, flags and keys containers, and they are passed by pointer. Any
  /// results the native call writes land in those objects rather than in new wrappers, and the bool
  /// is the native call's result.
  /// </summary>
  public bool getAllProteinRatios(string accession, int dbIdx, string ratioName, vectord ratios, SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t flags, ms_peptide_quant_key_vector keys) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_getAllProteinRatios__SWIG_0(swigCPtr, accession, dbIdx, ratioName, vectord.getCPtr(ratios), SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t.getCPtr(flags), ms_peptide_quant_key_vector.getCPtr(keys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns a new owned vector of ratios for the protein, freed by the caller's Dispose.
  /// </summary>
  public override vectord getAllProteinRatios(string accession, int dbIdx, string ratioName) {
    vectord ret = new vectord(msparserPINVOKE.ms_ms2quantitation_getAllProteinRatios__SWIG_1(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns an owned opaque wrapper around a vector of vectors of bool. The code here exposes no
  /// accessors for it beyond passing its pointer back to native calls such as the six-argument
  /// getAllProteinRatios.
  /// </summary>
  public override SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t getAllProteinRatioFlags(string accession, int dbIdx, string ratioName) {
    SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t ret = new SWIGTYPE_p_std__vectorT_std__vectorT_bool_t_t(msparserPINVOKE.ms_ms2quantitation_getAllProteinRatioFlags(swigCPtr, accession, dbIdx, ratioName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void setQuantNormalisation(ms_quant_normalisation norm) {
    msparserPINVOKE.ms_ms2quantitation_setQuantNormalisation(swigCPtr, ms_quant_normalisation.getCPtr(norm));
  }

  /// <summary>
  /// Reports the native flag only. The ratios are changed solely when normalisePeptideRatios is
  /// called, and neither call checks for pending native exceptions.
  /// </summary>
  public bool hasPeptideRatioNormalisation() {
    bool ret = msparserPINVOKE.ms_ms2quantitation_hasPeptideRatioNormalisation(swigCPtr);
    return ret;
  }

  public void normalisePeptideRatios() {
    msparserPINVOKE.ms_ms2quantitation_normalisePeptideRatios(swigCPtr);
  }

  /// <summary>
  /// raw is forwarded unchanged to the native call. The one-argument overload uses a separate
  /// native entry point, so the raw setting it uses is chosen natively.
  /// </summary>
  public vectord getComponentIntensities(ms_peptide_quant_key key, bool raw) {
    vectord ret = new vectord(msparserPINVOKE.ms_ms2quantitation_getComponentIntensities__SWIG_0(swigCPtr, ms_peptide_quant_key.getCPtr(key), raw), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectord getComponentIntensities(ms_peptide_quant_key key) {
    vectord ret = new vectord(msparserPINVOKE.ms_ms2quantitation_getComponentIntensities__SWIG_1(swigCPtr, ms_peptide_quant_key.getCPtr(key)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Applies a whole vector of peptide keys to one protein ratio, selected by accession, dbIdx and
  /// ratioName. The vector is passed by pointer and stays owned by the caller.
  /// excludeProteinPeptideRatioKeys follows the same pattern.
  /// </summary>
  public void includeProteinPeptideRatioKeys(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector includeKeys) {
    msparserPINVOKE.ms_ms2quantitation_includeProteinPeptideRatioKeys(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(includeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void excludeProteinPeptideRatioKeys(string accession, int dbIdx, string ratioName, ms_peptide_quant_key_vector excludeKeys) {
    msparserPINVOKE.ms_ms2quantitation_excludeProteinPeptideRatioKeys(swigCPtr, accession, dbIdx, ratioName, ms_peptide_quant_key_vector.getCPtr(excludeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// fileNum is unsigned, so a negative int cannot be passed without an explicit cast. The names
  /// come back as an owned VectorString copy.
  /// </summary>
  public VectorString getReportRatioNamesInFile(uint fileNum) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_ms2quantitation_getReportRatioNamesInFile(swigCPtr, fileNum), true);
    return ret;
  }

  /// <summary>
  /// Returns null when the native side gives a zero pointer. Otherwise the ms_quant_ratio is a
  /// non-owning view, so disposing it does not delete the definition held by the engine.
  /// </summary>
  public ms_quant_ratio getReportRatioFromFile(uint fileNum, string ratioName) {
    IntPtr cPtr = msparserPINVOKE.ms_ms2quantitation_getReportRatioFromFile(swigCPtr, fileNum, ratioName);
    ms_quant_ratio ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_ratio(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Stores ratioDef under ratioName for file fileNum by passing its pointer. ratioDef keeps its
  /// own ownership flag, so its Dispose still governs its native object.
  /// </summary>
  public void setReportRatioInFile(uint fileNum, string ratioName, ms_quant_ratio ratioDef) {
    msparserPINVOKE.ms_ms2quantitation_setReportRatioInFile(swigCPtr, fileNum, ratioName, ms_quant_ratio.getCPtr(ratioDef));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removeReportRatioInFile(uint fileNum, string ratioName) {
    msparserPINVOKE.ms_ms2quantitation_removeReportRatioInFile(swigCPtr, fileNum, ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public VectorString getCombinedReportRatioNames() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_ms2quantitation_getCombinedReportRatioNames(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Works like getReportRatioFromFile but for the combined report: null for a zero pointer, and a
  /// non-owning view otherwise.
  /// </summary>
  public ms_quant_ratio getCombinedReportRatio(string ratioName) {
    IntPtr cPtr = msparserPINVOKE.ms_ms2quantitation_getCombinedReportRatio(swigCPtr, ratioName);
    ms_quant_ratio ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_ratio(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void removeCombinedReportRatio(string ratioName) {
    msparserPINVOKE.ms_ms2quantitation_removeCombinedReportRatio(swigCPtr, ratioName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setCombinedReportRatio(string ratioName, ms_quant_ratio ratioDef) {
    msparserPINVOKE.ms_ms2quantitation_setCombinedReportRatio(swigCPtr, ratioName, ms_quant_ratio.getCPtr(ratioDef));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Intensity normalisation bases are kept per componentName. This getter, the single setter and
  /// the single remove all rethrow native errors, while removeIntensityNormalisationBases clears
  /// every base without that check.
  /// </summary>
  public double getIntensityNormalisationBase(string componentName) {
    double ret = msparserPINVOKE.ms_ms2quantitation_getIntensityNormalisationBase(swigCPtr, componentName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void setIntensityNormalisationBase(string componentName, double b) {
    msparserPINVOKE.ms_ms2quantitation_setIntensityNormalisationBase(swigCPtr, componentName, b);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removeIntensityNormalisationBase(string componentName) {
    msparserPINVOKE.ms_ms2quantitation_removeIntensityNormalisationBase(swigCPtr, componentName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void removeIntensityNormalisationBases() {
    msparserPINVOKE.ms_ms2quantitation_removeIntensityNormalisationBases(swigCPtr);
  }

  /// <summary>
  /// As with peptide ratios, this only reports the flag, and intensities change only when
  /// normaliseIntensities is called.
  /// </summary>
  public bool hasIntensityNormalisation() {
    bool ret = msparserPINVOKE.ms_ms2quantitation_hasIntensityNormalisation(swigCPtr);
    return ret;
  }

  public void normaliseIntensities() {
    msparserPINVOKE.ms_ms2quantitation_normaliseIntensities(swigCPtr);
  }

  /// <summary>
  /// Returns the native success flag for one file path. loadCdbFiles instead takes a VectorString
  /// by pointer and also rethrows pending native errors.
  /// </summary>
  public bool loadCdbFile(string path) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_loadCdbFile(swigCPtr, path);
    return ret;
  }

  public bool loadCdbFiles(VectorString cdbFiles) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_loadCdbFiles(swigCPtr, VectorString.getCPtr(cdbFiles));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// completeReport is forwarded unchanged to the native writer. A false return and a rethrown
  /// native exception are separate failure paths.
  /// </summary>
  public bool saveXmlFile(string xmlFilename, bool completeReport) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_saveXmlFile(swigCPtr, xmlFilename, completeReport);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveCdbFile(string cdbFilename) {
    bool ret = msparserPINVOKE.ms_ms2quantitation_saveCdbFile(swigCPtr, cdbFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// activeKeys is passed by pointer, and the int count is computed entirely on the native side.
  /// </summary>
  public override int countDistinctPeptides(ms_peptide_quant_key_vector activeKeys) {
    int ret = msparserPINVOKE.ms_ms2quantitation_countDistinctPeptides(swigCPtr, ms_peptide_quant_key_vector.getCPtr(activeKeys));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}
}

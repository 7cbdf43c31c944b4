/*
 * Wraps a native quantitation helper object for use from .NET through platform invoke. Each method
 * turns its arguments into native handles with the argument types' getCPtr, calls a matching
 * msparserPINVOKE entry point, and returns that call's result. A helper is built from a peptide
 * summary, a quant method and a modification config file, with an optional file index. It then
 * answers per-peptide questions: quantifiability, quality, terminus exclusion and grouping into a
 * quant component. The handle in swigCPtr is the wrapper's own state, and calls must come before
 * Dispose or swigRelease zeroes it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Derives from ms_errors, so the base wrapper holds the same native object seen as its base type,
/// plus the ownership flag swigCMemOwn that this class reads and clears.
/// </summary>
public class ms_quant_helper : ms_errors {
  /// <summary>
  /// Native pointer to the helper itself. It is reset to a zero handle on Dispose, after which
  /// calls pass a null pointer to native code. HandleRef keeps this wrapper from being collected
  /// until each native call returns.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cPtr is kept twice. The base constructor gets it converted by ms_quant_helper_SWIGUpcast,
  /// while this class keeps the unconverted pointer for its own calls. cMemoryOwn decides whether
  /// Dispose deletes the native object.
  /// </summary>
  internal ms_quant_helper(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_helper_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_helper obj) {
    // A null wrapper maps to a zero handle, so passing null for an argument sends a null pointer
    // instead of throwing in managed code.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a caller that takes over ownership. Ownership must be held, else
  /// ApplicationException is thrown. The flag is cleared before Dispose, so Dispose drops the
  /// handle without deleting the object. The pointer is copied first because Dispose zeroes
  /// swigCPtr. The new modifier hides the base version.
  /// </summary>
  internal static new HandleRef swigRelease(ms_quant_helper obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      // Releasing null yields a zero handle instead of an error.
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    // The lock stops two concurrent Dispose calls from both deleting the object. A zero handle
    // means the wrapper was already disposed or released, so only base.Dispose runs.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The shared flag is cleared before the delete, so the base Dispose that runs next sees
          // the object as not owned.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_helper(swigCPtr);
        }
        // Zeroing the handle makes a repeated Dispose skip the delete.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The this(...) chain creates the native helper and a wrapper owning it before the body runs.
  /// The body then rethrows any error the native constructor left pending.
  /// </summary>
  public ms_quant_helper(ms_peptidesummary pepsum, ms_quant_method qm, ms_umod_configfile umodfile, int file_index) : this(msparserPINVOKE.new_ms_quant_helper__SWIG_0(ms_peptidesummary.getCPtr(pepsum), ms_quant_method.getCPtr(qm), ms_umod_configfile.getCPtr(umodfile), file_index), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same as the four-argument form but passes no file_index, calling a separate native entry
  /// point.
  /// </summary>
  public ms_quant_helper(ms_peptidesummary pepsum, ms_quant_method qm, ms_umod_configfile umodfile) : this(msparserPINVOKE.new_ms_quant_helper__SWIG_1(ms_peptidesummary.getCPtr(pepsum), ms_quant_method.getCPtr(qm), ms_umod_configfile.getCPtr(umodfile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptidesummary getSummary() {
    // The wrapper is made with cMemoryOwn false, so disposing it never deletes the native summary.
    // No pending-exception check follows this call.
    ms_peptidesummary ret = new ms_peptidesummary(msparserPINVOKE.ms_quant_helper_getSummary(swigCPtr), false);
    return ret;
  }

  public ms_quant_method getMethod() {
    // Also a non-owning wrapper, and like getSummary it does not check for a pending native
    // exception.
    ms_quant_method ret = new ms_quant_method(msparserPINVOKE.ms_quant_helper_getMethod(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// The int result comes straight from the native call, without conversion to
  /// PEPTIDE_QUANTIFIABILITY. OUTPUT receives a string set by the native side. q and p are passed
  /// on without any managed range check.
  /// </summary>
  public int isPeptideQuantifiable(int q, int p, ms_protein protein, int peptideIndex, out string OUTPUT) {
    int ret = msparserPINVOKE.ms_quant_helper_isPeptideQuantifiable(swigCPtr, q, p, ms_protein.getCPtr(protein), peptideIndex, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native int as is, not as a PEPTIDE_QUALITY value. OUTPUT is filled by the native
  /// call, and a pending native error is rethrown before the result is returned.
  /// </summary>
  public int isPeptideQualityOK(int q, int p, out string OUTPUT) {
    int ret = msparserPINVOKE.ms_quant_helper_isPeptideQualityOK(swigCPtr, q, p, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// arg2 is the protein, converted to a handle like the other protein arguments. reason is an out
  /// string set by the native call.
  /// </summary>
  public int testProteinTerminusExclusion(int q, int p, ms_protein arg2, int peptideIndex, out string reason) {
    int ret = msparserPINVOKE.ms_quant_helper_testProteinTerminusExclusion(swigCPtr, q, p, ms_protein.getCPtr(arg2), peptideIndex, out reason);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The match is passed by handle, not copied. The int result is returned unchanged and no
  /// pending-exception check follows.
  /// </summary>
  public int createMissingComponents(ms_ms1quant_match match) {
    int ret = msparserPINVOKE.ms_quant_helper_createMissingComponents(swigCPtr, ms_ms1quant_match.getCPtr(match));
    return ret;
  }

  /// <summary>
  /// file_index goes to native code with no managed range check, and no pending-exception check
  /// follows.
  /// </summary>
  public int getFraction(int file_index) {
    int ret = msparserPINVOKE.ms_quant_helper_getFraction(swigCPtr, file_index);
    return ret;
  }

  /// <summary>
  /// First of two overload families: it identifies the peptide by protein hit and index iPeptide
  /// and takes peptide as an opaque pointer-to-pointer wrapper. The native int is cast to
  /// peptideStatus without validation, so any value returned still becomes an enum value. The
  /// status and reason arguments are opaque pointer wrappers passed by handle.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_protein hit, int iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus, SWIGTYPE_p_std__string reason) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_0(swigCPtr, ms_protein.getCPtr(hit), iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus), SWIGTYPE_p_std__string.getCPtr(reason));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Drops reason. Each shorter overload, down to the four-argument form, removes one more trailing
  /// argument and calls its own numbered native entry point, SWIG_1 to SWIG_4.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_protein hit, int iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_1(swigCPtr, ms_protein.getCPtr(hit), iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_protein hit, int iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_2(swigCPtr, ms_protein.getCPtr(hit), iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_protein hit, int iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_3(swigCPtr, ms_protein.getCPtr(hit), iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Shortest form of the first family: only hit, iPeptide, peptide and component are passed.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_protein hit, int iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide peptide, ms_quant_component component) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_4(swigCPtr, ms_protein.getCPtr(hit), iPeptide, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Second family: it takes the peptide wrapper first and moves hit and iPeptide to the end.
  /// Shorter overloads therefore drop iPeptide, then hit, then reason and the status pointers, each
  /// through its own entry point, SWIG_5 to SWIG_11.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus, SWIGTYPE_p_std__string reason, ms_protein hit, int iPeptide) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_5(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus), SWIGTYPE_p_std__string.getCPtr(reason), ms_protein.getCPtr(hit), iPeptide);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus, SWIGTYPE_p_std__string reason, ms_protein hit) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_6(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus), SWIGTYPE_p_std__string.getCPtr(reason), ms_protein.getCPtr(hit));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// From this overload on, neither hit nor iPeptide reaches the native call.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus, SWIGTYPE_p_std__string reason) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_7(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus), SWIGTYPE_p_std__string.getCPtr(reason));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus, SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS componentStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_8(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus), SWIGTYPE_p_quasanix__ms_mascotresults__QUANT_COMPONENT_STATUS.getCPtr(componentStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY qualityStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_9(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUALITY.getCPtr(qualityStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component, SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY quantifiabilityStatus) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_10(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), SWIGTYPE_p_quasanix__ms_quant_helper__PEPTIDE_QUANTIFIABILITY.getCPtr(quantifiabilityStatus));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Shortest form overall: only the peptide and component reach native code.
  /// </summary>
  public ms_ms1quant_peptide_status.peptideStatus group_peptide(ms_peptide peptide, ms_quant_component component) {
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_quant_helper_group_peptide__SWIG_11(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Reasons a peptide's quality check can fail, numbered implicitly from 0 for
  /// PEPTIDE_QUALITY_IS_OK through 7 for PEPTIDE_NOT_UNIQUE. Inserting a member renumbers every
  /// implicit member after it.
  /// </summary>
  public enum PEPTIDE_QUALITY {
    PEPTIDE_QUALITY_IS_OK,
    PEPTIDE_CHARGE_BELOW_PRECURSOR_MIN,
    PEPTIDE_SCORE_BELOW_SCORE_THR,
    PEPTIDE_EXPECT_ABOVE_THRESHOLD,
    PEPTIDE_SCORE_BELOW_IDENTITY_THR,
    PEPTIDE_SCORE_BELOW_IDENTITY_THR_NOHOM,
    PEPTIDE_SCORE_BELOW_HOMOLOGY_THR,
    PEPTIDE_NOT_UNIQUE,
    /// <summary>
    /// Explicitly 0xF000 (61440), far from the run 0 to 7, so it keeps its value if members are
    /// added above.
    /// </summary>
    PEPTIDE_QUALITY_UNAVAILABLE = 0xF000
  }

  /// <summary>
  /// Numbered in two runs: 0 to 2 for the first three members, then counting restarts at 0x10 (16).
  /// That gives 17 for PEPTIDE_HAS_EXCLUDED_LOCAL_FIXEDMOD up to 21 for
  /// PEPTIDE_HAS_NO_EXCLUSIVE_MODS.
  /// </summary>
  public enum PEPTIDE_QUANTIFIABILITY {
    PEPTIDE_IS_QUANTIFIABLE,
    PEPTIDE_HAS_NO_REQUIRED_FIXEDMOD,
    PEPTIDE_HAS_NO_REQUIRED_VARMOD,
    /// <summary>
    /// Setting 0x10 here leaves 3 to 15 unused. A member added after PEPTIDE_HAS_NO_REQUIRED_VARMOD
    /// would take 3 without shifting the later values.
    /// </summary>
    PEPTIDE_HAS_EXCLUDED_FIXEDMOD = 0x10,
    PEPTIDE_HAS_EXCLUDED_LOCAL_FIXEDMOD,
    PEPTIDE_HAS_EXCLUDED_VARMOD,
    PEPTIDE_HAS_UNMODIFIED_SITE,
    PEPTIDE_HAS_EXCLUDED_LOCAL_VARMOD,
    PEPTIDE_HAS_NO_EXCLUSIVE_MODS,
    /// <summary>
    /// Also 0xF000, the same number as PEPTIDE_QUALITY_UNAVAILABLE, though the two enums are
    /// separate types and do not convert implicitly.
    /// </summary>
    PEPTIDE_QUANTIFIABILITY_UNAVAILABLE = 0xF000
  }
}

}

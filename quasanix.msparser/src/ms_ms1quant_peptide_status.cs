/*
 * Wraps the native status of one MS1 quantitation peptide, read as query, rank, component and a
 * peptideStatus code. Static helpers map codes to and from XML strings. The wrapper owns its
 * native object when built through a public constructor and deletes it on Dispose.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_ms1quant_peptide_status : ms_handle {
  private HandleRef swigCPtr;

  internal ms_ms1quant_peptide_status(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_ms1quant_peptide_status_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_ms1quant_peptide_status obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal new static HandleRef swigRelease(ms_ms1quant_peptide_status obj) {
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
  /// Deletes the native status only while owned, and zeroes the handle so a second Dispose does
  /// nothing but call the base.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_ms1quant_peptide_status(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Unlike ratioStatusCode, these members are numbered implicitly from 0 to 14, so they are single
  /// values that cannot be OR-ed together.
  /// </summary>
  public enum peptideStatus {
    PS_OK,
    PS_EXPECTGREATERTHAN,
    PS_LESSTHANIDENTITY,
    PS_MINCHARGE,
    PS_NOTUNIQUE,
    PS_SCORELESSHOMOLOGY,
    PS_SCORELESSIDENTITY_NOHOMO,
    PS_SCORELESSTHRESHOLD,
    PS_EXCLUDE_LOCALDEF,
    PS_EXCLUDE_MODFILE,
    PS_EXCLUDE_UNMODIFIED,
    PS_NOTPARTOFQUANTITATION,
    PS_DUPLICATESAMEQUERY,
    PS_NOMATCHINTHISFRACTION,
    /// <summary>
    /// PS_MAX is 14, the count of the codes before it, so it can bound a loop or array over all of
    /// them.
    /// </summary>
    PS_MAX
  }

  public static string getXmlCode(ms_ms1quant_peptide_status.peptideStatus code) {
    string ret = msparserPINVOKE.ms_ms1quant_peptide_status_getXmlCode((int)code);
    return ret;
  }

  public static ms_ms1quant_peptide_status.peptideStatus getCodeFromXml(string str) {
    // A native error is rethrown only after the cast, and the cast accepts any int, including
    // values outside 0 to 14.
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_ms1quant_peptide_status_getCodeFromXml(str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_ms1quant_peptide_status() : this(msparserPINVOKE.new_ms_ms1quant_peptide_status__SWIG_0(), true) {
  }

  public ms_ms1quant_peptide_status(SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body body) : this(msparserPINVOKE.new_ms_ms1quant_peptide_status__SWIG_1(SWIGTYPE_p_quasanix__ms_ms1quant_peptide_status_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getQuery() {
    int ret = msparserPINVOKE.ms_ms1quant_peptide_status_getQuery(swigCPtr);
    return ret;
  }

  public int getRank() {
    int ret = msparserPINVOKE.ms_ms1quant_peptide_status_getRank(swigCPtr);
    return ret;
  }

  public string getComponent() {
    string ret = msparserPINVOKE.ms_ms1quant_peptide_status_getComponent(swigCPtr);
    return ret;
  }

  public ms_ms1quant_peptide_status.peptideStatus getStatus() {
    // The int from native code is cast to peptideStatus without range checking.
    ms_ms1quant_peptide_status.peptideStatus ret = (ms_ms1quant_peptide_status.peptideStatus)msparserPINVOKE.ms_ms1quant_peptide_status_getStatus(swigCPtr);
    return ret;
  }

}

}

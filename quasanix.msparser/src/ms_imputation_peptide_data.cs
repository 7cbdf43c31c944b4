/*
 * Wraps a native record holding a retention time and a subproject number, both fixed by the public
 * constructor and only read afterwards through msparserPINVOKE. Ownership and disposal follow the
 * same rules as the other wrappers: the native object is deleted once, and only when this wrapper
 * created or was given it as owned.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_imputation_peptide_data : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  /// <summary>
  /// With cMemoryOwn false the wrapper only views native memory owned elsewhere, so Dispose zeroes
  /// the handle but never deletes.
  /// </summary>
  internal ms_imputation_peptide_data(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_imputation_peptide_data obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_imputation_peptide_data obj) {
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

  ~ms_imputation_peptide_data() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_imputation_peptide_data(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// The public constructor always owns the new native object, so disposing it deletes that object.
  /// </summary>
  public ms_imputation_peptide_data(double retentionTime, int subproject) : this(msparserPINVOKE.new_ms_imputation_peptide_data(retentionTime, subproject), true) {
  }

  public double retentionTime() {
    double ret = msparserPINVOKE.ms_imputation_peptide_data_retentionTime(swigCPtr);
    return ret;
  }

  public int subproject() {
    int ret = msparserPINVOKE.ms_imputation_peptide_data_subproject(swigCPtr);
    return ret;
  }

}

}

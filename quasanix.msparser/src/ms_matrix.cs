/*
 * Wraps a native two-dimensional matrix of doubles. Constructors and static factories such as
 * diagonalMatrix, identityMatrix, rowMatrix and columnMatrix return owned matrices. Sources can be
 * sizes, a value, a VecVecdouble or a vectord. Elements are read and written by two uint indices
 * through native calls, and sizei and sizej report the two dimensions. resize and transpose change
 * the object in place. Each call that takes a vectord or VecVecdouble, and logContents, rethrows a
 * pending native error.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_matrix : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_matrix(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_matrix obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_matrix obj) {
    if (obj == null)
      return new HandleRef(null, IntPtr.Zero);
    
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }
  ~ms_matrix() {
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
          msparserPINVOKE.delete_ms_matrix(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Each static factory wraps its result with ownership true, so the caller must dispose the
  /// returned matrix or leave it to the finalizer.
  /// </summary>
  public static ms_matrix diagonalMatrix(uint s, double v) {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_matrix_diagonalMatrix(s, v), true);
    return ret;
  }

  public static ms_matrix identityMatrix(uint s) {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_matrix_identityMatrix(s), true);
    return ret;
  }

  /// <summary>
  /// A native error is rethrown after the factory returns. The already-wrapped result then becomes
  /// unreachable and is freed by its finalizer.
  /// </summary>
  public static ms_matrix rowMatrix(vectord v) {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_matrix_rowMatrix(vectord.getCPtr(v)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static ms_matrix columnMatrix(vectord v) {
    ms_matrix ret = new ms_matrix(msparserPINVOKE.ms_matrix_columnMatrix(vectord.getCPtr(v)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_matrix() : this(msparserPINVOKE.new_ms_matrix__SWIG_0(), true) {
  }

  public ms_matrix(VecVecdouble m) : this(msparserPINVOKE.new_ms_matrix__SWIG_1(VecVecdouble.getCPtr(m)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// v is passed along with the two sizes. The overload without v calls a separate entry point, so
  /// the value used there is chosen on the native side.
  /// </summary>
  public ms_matrix(uint si, uint sj, double v) : this(msparserPINVOKE.new_ms_matrix__SWIG_2(si, sj, v), true) {
  }

  public ms_matrix(uint si, uint sj) : this(msparserPINVOKE.new_ms_matrix__SWIG_3(si, sj), true) {
  }

  public uint sizei() {
    uint ret = msparserPINVOKE.ms_matrix_sizei(swigCPtr);
    return ret;
  }

  public uint sizej() {
    uint ret = msparserPINVOKE.ms_matrix_sizej(swigCPtr);
    return ret;
  }

  /// <summary>
  /// getCR/setCR and getRC/setRC take i and j in the same positions but call different native
  /// accessors. A caller should not mix the two pairs on the same indices without knowing each
  /// pair's convention.
  /// </summary>
  public double getCR(uint i, uint j) {
    double ret = msparserPINVOKE.ms_matrix_getCR(swigCPtr, i, j);
    return ret;
  }

  public void setCR(uint i, uint j, double value) {
    msparserPINVOKE.ms_matrix_setCR(swigCPtr, i, j, value);
  }

  public double getRC(uint i, uint j) {
    double ret = msparserPINVOKE.ms_matrix_getRC(swigCPtr, i, j);
    return ret;
  }

  public void setRC(uint i, uint j, double value) {
    msparserPINVOKE.ms_matrix_setRC(swigCPtr, i, j, value);
  }

  /// <summary>
  /// Wrapped with ownership false, so disposing the returned VecVecdouble frees nothing; the
  /// pointer stays the native side's to manage.
  /// </summary>
  public VecVecdouble data() {
    VecVecdouble ret = new VecVecdouble(msparserPINVOKE.ms_matrix_data(swigCPtr), false);
    return ret;
  }

  public bool isZero() {
    bool ret = msparserPINVOKE.ms_matrix_isZero(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The overload without v calls a separate entry point, so the value given to any new cells is
  /// chosen on the native side.
  /// </summary>
  public void resize(uint si, uint sj, double v) {
    msparserPINVOKE.ms_matrix_resize__SWIG_0(swigCPtr, si, sj, v);
  }

  public void resize(uint si, uint sj) {
    msparserPINVOKE.ms_matrix_resize__SWIG_1(swigCPtr, si, sj);
  }

  /// <summary>
  /// Takes column as a vectord plus a row index and returns one double; a native error is rethrown
  /// after the call.
  /// </summary>
  public double multiplyByRow(vectord column, uint row) {
    double ret = msparserPINVOKE.ms_matrix_multiplyByRow(swigCPtr, vectord.getCPtr(column), row);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// setColumnDown and setColumnUp take the same arguments and differ only in the entry point they
  /// call; both rethrow a pending native error.
  /// </summary>
  public void setColumnDown(uint row, uint col, vectord vec) {
    msparserPINVOKE.ms_matrix_setColumnDown(swigCPtr, row, col, vectord.getCPtr(vec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setColumnUp(uint row, uint col, vectord vec) {
    msparserPINVOKE.ms_matrix_setColumnUp(swigCPtr, row, col, vectord.getCPtr(vec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void transpose() {
    msparserPINVOKE.ms_matrix_transpose(swigCPtr);
  }

  /// <summary>
  /// Passes errs and description to the native call and rethrows a pending native error afterwards.
  /// </summary>
  public void logContents(ms_errs errs, string description) {
    msparserPINVOKE.ms_matrix_logContents(swigCPtr, ms_errs.getCPtr(errs), description);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

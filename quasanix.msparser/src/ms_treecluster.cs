/*
 * Wraps an unmanaged ms_treecluster object in a managed class, reached through an IntPtr held in a
 * HandleRef. Each public method passes that pointer, plus pointers taken from its vectord and
 * vectori arguments, to a matching msparserPINVOKE function and returns the result. Whether
 * Dispose frees the unmanaged memory depends on swigCMemOwn, and swigRelease clears that flag to
 * hand the pointer to a caller. The copy constructor, setRow and both cluster overloads rethrow
 * any exception left pending by the unmanaged call.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_treecluster : ms_errors {
  /// <summary>
  /// Pointer as this class sees the object; the base constructor gets the pointer returned by
  /// ms_treecluster_SWIGUpcast instead, which may be a different address for the same object.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_treecluster(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_treecluster_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_treecluster obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller by clearing swigCMemOwn before Dispose, so Dispose does not
  /// delete the object and the returned pointer stays usable; it throws if this wrapper never owned
  /// it, and returns a zero handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_treecluster obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// The lock and the zero check make a repeat call skip the delete; the handle is zeroed even when
  /// not owned, so any later call passes a null pointer.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_treecluster(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_treecluster(int rows, int columns) : this(msparserPINVOKE.new_ms_treecluster__SWIG_0(rows, columns), true) {
  }

  public ms_treecluster(ms_treecluster right) : this(msparserPINVOKE.new_ms_treecluster__SWIG_1(ms_treecluster.getCPtr(right)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_treecluster right) {
    msparserPINVOKE.ms_treecluster_copyFrom(swigCPtr, ms_treecluster.getCPtr(right));
  }

  public void defaultValues() {
    msparserPINVOKE.ms_treecluster_defaultValues(swigCPtr);
  }

  public bool setRow(int row, vectord datarow, vectori maskrow) {
    bool ret = msparserPINVOKE.ms_treecluster_setRow(swigCPtr, row, vectord.getCPtr(datarow), vectori.getCPtr(maskrow));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool cluster(ms_treecluster.TREE_CLUSTER_DISTANCE tcd, ms_mascotresults.TREE_CLUSTER_METHOD tcm, vectord weight, vectori left, vectori right, vectord distance, bool transpose) {
    // Enums are cast to int, so the unmanaged side receives member positions rather than names.
    bool ret = msparserPINVOKE.ms_treecluster_cluster__SWIG_0(swigCPtr, (int)tcd, (int)tcm, vectord.getCPtr(weight), vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), transpose);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same as the overload above without transpose; it calls a separate entry point and applies the
  /// same pending-exception check.
  /// </summary>
  public bool cluster(ms_treecluster.TREE_CLUSTER_DISTANCE tcd, ms_mascotresults.TREE_CLUSTER_METHOD tcm, vectord weight, vectori left, vectori right, vectord distance) {
    bool ret = msparserPINVOKE.ms_treecluster_cluster__SWIG_1(swigCPtr, (int)tcd, (int)tcm, vectord.getCPtr(weight), vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Positions start at zero, so TCD_CORRELATION is sent as 0 and TCD_CITY_BLOCK as 7; reordering
  /// or inserting members changes what cluster passes.
  /// </summary>
  public enum TREE_CLUSTER_DISTANCE {
    TCD_CORRELATION,
    TCD_ABS_CORRELATION,
    TCD_UNCENTERED_CORRELATION,
    TCD_ABS_UNCENTERED_CORRELATION,
    TCD_SPEARMANS_RANK_CORRELATION,
    TCD_KENDALLS_TAU_CORRELATION,
    TCD_EUCLIDEAN,
    TCD_CITY_BLOCK
  }

}

}

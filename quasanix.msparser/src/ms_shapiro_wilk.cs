/*
 * Wraps a native statistics object through an owned pointer. Sample values are added one at a time
 * with appendSampleValue, or passed as a native deque to the four-argument constructor; calculate
 * then runs on the native side, and getResult, getPValue and getErrorCode read back what it
 * stored. Every instance method forwards the saved handle, so the object must not be used after
 * Dispose has zeroed it.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;
  
public class ms_shapiro_wilk : IDisposable {
  /// <summary>
  /// HandleRef pairs the native pointer with this wrapper, which keeps the wrapper reachable, and
  /// its finalizer from running, while a native call is using the pointer.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True while this wrapper must delete the native object; Dispose reads it and swigRelease clears
  /// it.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_shapiro_wilk(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_shapiro_wilk obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native pointer to a new owner. It throws unless this wrapper owns the object, clears
  /// the flag so Dispose only zeroes the handle without deleting, and returns the pointer; a null
  /// argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_shapiro_wilk obj) {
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

  ~ms_shapiro_wilk() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock and the zero-handle check make every call after the first a no-op. The native delete
  /// runs only while the wrapper still owns the object.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_shapiro_wilk(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_shapiro_wilk() : this(msparserPINVOKE.new_ms_shapiro_wilk__SWIG_0(), true) {
  }

  public ms_shapiro_wilk(SWIGTYPE_p_std__dequeT_std__pairT_size_t_double_t_t x, int n, int n1, int n2) : this(msparserPINVOKE.new_ms_shapiro_wilk__SWIG_1(SWIGTYPE_p_std__dequeT_std__pairT_size_t_double_t_t.getCPtr(x), n, n1, n2), true) {
    // Native errors raised during construction are queued and rethrown here, after the native call
    // has returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void calculate(int n, int n1, int n2) {
    msparserPINVOKE.ms_shapiro_wilk_calculate(swigCPtr, n, n1, n2);
  }

  public void appendSampleValue(double y) {
    msparserPINVOKE.ms_shapiro_wilk_appendSampleValue(swigCPtr, y);
  }

  public void clearSampleValues() {
    msparserPINVOKE.ms_shapiro_wilk_clearSampleValues(swigCPtr);
  }

  public double getResult() {
    double ret = msparserPINVOKE.ms_shapiro_wilk_getResult(swigCPtr);
    return ret;
  }

  public double getPValue() {
    double ret = msparserPINVOKE.ms_shapiro_wilk_getPValue(swigCPtr);
    return ret;
  }

  public double getErrorCode() {
    double ret = msparserPINVOKE.ms_shapiro_wilk_getErrorCode(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static, so no instance handle is involved; each native wrapper argument becomes a zero pointer
  /// when null.
  /// </summary>
  public static void swilk(bool init, SWIGTYPE_p_std__dequeT_std__pairT_size_t_double_t_t x, int n, int n1, int n2, SWIGTYPE_p_std__dequeT_double_t a, SWIGTYPE_p_double w, SWIGTYPE_p_double pw, SWIGTYPE_p_int ifault) {
    msparserPINVOKE.ms_shapiro_wilk_swilk(init, SWIGTYPE_p_std__dequeT_std__pairT_size_t_double_t_t.getCPtr(x), n, n1, n2, SWIGTYPE_p_std__dequeT_double_t.getCPtr(a), SWIGTYPE_p_double.getCPtr(w), SWIGTYPE_p_double.getCPtr(pw), SWIGTYPE_p_int.getCPtr(ifault));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

namespace quasanix.msparser {
    using System;
    using System.Runtime.InteropServices;

public class ms_fitexy_result : ms_handle {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the upcast pointer to its own part of the native object, while this class keeps
  /// the original pointer. The two addresses may differ, so each level passes its own handle to its
  /// native calls.
  /// </summary>
  internal ms_fitexy_result(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_fitexy_result_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_fitexy_result obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_fitexy_result obj) {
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

  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The ownership flag is shared with ms_handle. Clearing it before base.Dispose is what
          // stops the base from throwing MethodAccessException after the native object has already
          // been deleted here.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fitexy_result(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

    public ms_fitexy_result() : this(msparserPINVOKE.new_ms_fitexy_result__SWIG_0(), true) {
    }

    public ms_fitexy_result(SWIGTYPE_p_quasanix__ms_fitexy_result_body body) : this(msparserPINVOKE.new_ms_fitexy_result__SWIG_1(SWIGTYPE_p_quasanix__ms_fitexy_result_body.getCPtr(body)), true) {
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public double getSigmaX() {
      double ret = msparserPINVOKE.ms_fitexy_result_getSigmaX(swigCPtr);
      return ret;
    }

    public double getSigmaY() {
      double ret = msparserPINVOKE.ms_fitexy_result_getSigmaY(swigCPtr);
      return ret;
    }

    public double getA() {
      double ret = msparserPINVOKE.ms_fitexy_result_getA(swigCPtr);
      return ret;
    }

    public double getSigmaA() {
      double ret = msparserPINVOKE.ms_fitexy_result_getSigmaA(swigCPtr);
      return ret;
    }

    public double getB() {
      double ret = msparserPINVOKE.ms_fitexy_result_getB(swigCPtr);
      return ret;
    }

    public double getSigmaB() {
      double ret = msparserPINVOKE.ms_fitexy_result_getSigmaB(swigCPtr);
      return ret;
    }

    public double getChi2() {
      double ret = msparserPINVOKE.ms_fitexy_result_getChi2(swigCPtr);
      return ret;
    }

    public double getQ() {
      double ret = msparserPINVOKE.ms_fitexy_result_getQ(swigCPtr);
      return ret;
    }

}

}

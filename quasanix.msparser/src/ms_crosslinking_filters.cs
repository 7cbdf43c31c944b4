/*
 * Derives from ms_crosslinking_parameters and adds no list operations of its own. It supplies its
 * own construction, defaultValues, copyFrom and schema type names, and relies on the inherited
 * parameter list methods, which run on the upcast native pointer.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_crosslinking_filters : ms_crosslinking_parameters {
  private HandleRef swigCPtr;

  /// <summary>
  /// The pointer is upcast before it reaches the base, so ms_crosslinking_parameters and
  /// ms_xml_parameters each hold their own typed view of the same native object.
  /// </summary>
  internal ms_crosslinking_filters(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_filters_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_filters obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_crosslinking_filters obj) {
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
  /// swigCMemOwn is one field shared along the class chain, so clearing it before the delete
  /// matters. ms_crosslinking_parameters and ms_xml_parameters, reached next through base.Dispose,
  /// then only reset their handles and do not delete the object again.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_filters(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_filters() : this(msparserPINVOKE.new_ms_crosslinking_filters__SWIG_0(), true) {
  }

  public ms_crosslinking_filters(ms_crosslinking_filters src) : this(msparserPINVOKE.new_ms_crosslinking_filters__SWIG_1(ms_crosslinking_filters.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_filters_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_filters right) {
    msparserPINVOKE.ms_crosslinking_filters_copyFrom(swigCPtr, ms_crosslinking_filters.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_filters_getSchemaType(swigCPtr);
    return ret;
  }

  public override string getParameterSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_filters_getParameterSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native crosslinking parameter object in an ms_xml_parameter-derived .NET class,
 * forwarding each call through msparserPINVOKE with the stored handle. Both public constructors
 * create a native object that this wrapper owns, while the internal constructor adopts an existing
 * pointer with whatever ownership its caller passes. Dispose frees the native object only while
 * ownership is held, and swigRelease hands the object off instead.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_parameter : ms_xml_parameter {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer converted by the upcast call, while swigCPtr keeps the
  /// original pointer for the calls specific to this type.
  /// </summary>
  internal ms_crosslinking_parameter(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_parameter_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_parameter obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  protected override void Dispose(bool disposing) {
    // The ownership flag is cleared before the delete call, so a repeated or concurrent Dispose
    // finds it false or the handle zero and never deletes twice.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_parameter(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  internal static HandleRef swigRelease(ms_crosslinking_parameter obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      // Ownership is dropped before Dispose, so Dispose zeroes the handle without deleting, and
      // the returned pointer passes the live native object to the caller.
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  public ms_crosslinking_parameter() : this(msparserPINVOKE.new_ms_crosslinking_parameter__SWIG_0(), true) {
  }

  public ms_crosslinking_parameter(ms_crosslinking_parameter src) : this(msparserPINVOKE.new_ms_crosslinking_parameter__SWIG_1(ms_crosslinking_parameter.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_parameter_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_parameter right) {
    msparserPINVOKE.ms_crosslinking_parameter_copyFrom(swigCPtr, ms_crosslinking_parameter.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameter_getSchemaType(swigCPtr);
    return ret;
  }

  public override string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameter_getNameSchemaType(swigCPtr);
    return ret;
  }

  public override string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameter_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

  public override string getValueSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_parameter_getValueSchemaType(swigCPtr);
    return ret;
  }

}

}

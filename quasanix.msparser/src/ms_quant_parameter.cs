/*
 * Wraps a native ms_quant_parameter object that derives from the ms_xml_parameter wrapper, and
 * routes each call through msparserPINVOKE with its handle. It uses the same ownership scheme as
 * the other wrappers: it adopts or creates a native object, deletes it in Dispose only while
 * owned, and passes ownership out through swigRelease. Apart from copying, it only overrides the
 * schema type queries for the object and for its name, description and value.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_parameter : ms_xml_parameter {
  private HandleRef swigCPtr;

  internal ms_quant_parameter(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_parameter_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_parameter obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws when the wrapper does not own its native object, because ownership it does not hold
  /// cannot be passed on; a null argument just yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_parameter obj) {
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
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          // Reached only while owned; the flag is cleared first so this native delete runs at most
          // once.
          msparserPINVOKE.delete_ms_quant_parameter(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_parameter() : this(msparserPINVOKE.new_ms_quant_parameter__SWIG_0(), true) {
  }

  public ms_quant_parameter(ms_quant_parameter src) : this(msparserPINVOKE.new_ms_quant_parameter__SWIG_1(ms_quant_parameter.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Unlike the copy constructor, this keeps the existing native object and has it take its
  /// contents from right; a null right is passed as a zero handle.
  /// </summary>
  public void copyFrom(ms_quant_parameter right) {
    msparserPINVOKE.ms_quant_parameter_copyFrom(swigCPtr, ms_quant_parameter.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameter_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The name, description and value schema type overrides each return the native string directly.
  /// </summary>
  public override string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameter_getNameSchemaType(swigCPtr);
    return ret;
  }

  public override string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameter_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

  public override string getValueSchemaType() {
    string ret = msparserPINVOKE.ms_quant_parameter_getValueSchemaType(swigCPtr);
    return ret;
  }

}

}

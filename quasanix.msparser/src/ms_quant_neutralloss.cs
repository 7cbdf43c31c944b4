/*
 * Wraps a native neutral-loss object derived from ms_quant_composition, adding one optional
 * boolean flag with have, is, set, drop and schema-type calls. Creation, copying, validation and
 * disposal follow the same owned-handle lifecycle as the sibling wrappers.
 */
using System;

namespace quasanix.msparser {

public class ms_quant_neutralloss : ms_quant_composition {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The ms_quant_composition base receives the pointer converted by
  /// ms_quant_neutralloss_SWIGUpcast, while this class stores the unconverted one.
  /// </summary>
  internal ms_quant_neutralloss(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_neutralloss_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_neutralloss obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Ownership can be handed on only by an owning wrapper; the pointer is captured before Dispose
  /// zeroes it, and the flag is cleared so no delete occurs.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_neutralloss obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// The owned native object is deleted once, under a lock; later calls find a zero handle and go
  /// straight to base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_neutralloss(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_neutralloss() : this(msparserPINVOKE.new_ms_quant_neutralloss__SWIG_0(), true) {
  }

  public ms_quant_neutralloss(ms_quant_neutralloss src) : this(msparserPINVOKE.new_ms_quant_neutralloss__SWIG_1(ms_quant_neutralloss.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_neutralloss_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_neutralloss right) {
    msparserPINVOKE.ms_quant_neutralloss_copyFrom(swigCPtr, ms_quant_neutralloss.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_neutralloss_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_neutralloss_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_neutralloss_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// haveFlag and isFlag are separate native queries; isFlag returns a bool even when no flag has
  /// been set, so check haveFlag when presence matters.
  /// </summary>
  public bool haveFlag() {
    bool ret = msparserPINVOKE.ms_quant_neutralloss_haveFlag(swigCPtr);
    return ret;
  }

  public bool isFlag() {
    bool ret = msparserPINVOKE.ms_quant_neutralloss_isFlag(swigCPtr);
    return ret;
  }

  public void setFlag(bool flag) {
    msparserPINVOKE.ms_quant_neutralloss_setFlag(swigCPtr, flag);
  }

  public void dropFlag() {
    msparserPINVOKE.ms_quant_neutralloss_dropFlag(swigCPtr);
  }

  public string getFlagSchemaType() {
    string ret = msparserPINVOKE.ms_quant_neutralloss_getFlagSchemaType(swigCPtr);
    return ret;
  }
}

}

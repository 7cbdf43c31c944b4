/*
 * Wraps a native replicate-settings object derived from ms_quant_parameters. Besides the shared
 * defaults, copy and validation calls, it exposes a single optional string setting for time
 * alignment. Every call forwards swigCPtr to msparserPINVOKE. The constructors, swigRelease and
 * Dispose follow the same ownership rules as the other wrappers, deleting the native object only
 * while swigCMemOwn is set.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_replicate : ms_quant_parameters {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the upcast pointer and this class keeps cPtr; cMemoryOwn decides whether Dispose
  /// deletes.
  /// </summary>
  internal ms_quant_replicate(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_replicate_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_replicate obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Passes the native pointer to the caller after clearing ownership, so the Dispose call inside
  /// does not delete it. A non-owning object throws, and null yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_replicate obj) {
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
  /// Lock, clear the flag, delete, then zero the handle, in that order, so a second Dispose is a
  /// no-op for the native side before base.Dispose runs.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_replicate(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_replicate() : this(msparserPINVOKE.new_ms_quant_replicate__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src natively, and a pending native error is thrown before the new wrapper is returned.
  /// </summary>
  public ms_quant_replicate(ms_quant_replicate src) : this(msparserPINVOKE.new_ms_quant_replicate__SWIG_1(ms_quant_replicate.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_replicate_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_replicate right) {
    msparserPINVOKE.ms_quant_replicate_copyFrom(swigCPtr, ms_quant_replicate.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_replicate_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_replicate_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_replicate_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// have returns the native presence flag, get and set exchange the value as a string with no
  /// checks here, and drop calls the native removal.
  /// </summary>
  public bool haveTimeAlignmentAlgorithm() {
    bool ret = msparserPINVOKE.ms_quant_replicate_haveTimeAlignmentAlgorithm(swigCPtr);
    return ret;
  }

  public string getTimeAlignmentAlgorithm() {
    string ret = msparserPINVOKE.ms_quant_replicate_getTimeAlignmentAlgorithm(swigCPtr);
    return ret;
  }

  public void setTimeAlignmentAlgorithm(string value) {
    msparserPINVOKE.ms_quant_replicate_setTimeAlignmentAlgorithm(swigCPtr, value);
  }

  public void dropTimeAlignmentAlgorithm() {
    msparserPINVOKE.ms_quant_replicate_dropTimeAlignmentAlgorithm(swigCPtr);
  }

  public string getTimeAlignmentAlgorithmSchemaType() {
    string ret = msparserPINVOKE.ms_quant_replicate_getTimeAlignmentAlgorithmSchemaType(swigCPtr);
    return ret;
  }

}

}

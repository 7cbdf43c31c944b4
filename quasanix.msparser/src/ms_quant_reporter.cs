/*
 * Wraps a native reporter-settings object derived from ms_quant_parameters. It exposes two
 * optional string settings, a tolerance and its unit, each as a have/get/set/drop/SchemaType
 * group. Every call forwards swigCPtr to msparserPINVOKE, and no values are kept in managed
 * memory. The object's native lifetime follows swigCMemOwn: owned instances are deleted in
 * Dispose, and swigRelease passes the pointer out without deleting it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_reporter : ms_quant_parameters {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base is built on the upcast pointer; this class stores the original cPtr for its own
  /// native calls.
  /// </summary>
  internal ms_quant_reporter(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_reporter_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_reporter obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if ownership is not held. Otherwise the flag is cleared before Dispose, so the returned
  /// pointer still refers to a live native object.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_reporter obj) {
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
  /// Delete happens only while the flag is set, and the flag is cleared first. The handle is zeroed
  /// in either case before base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_reporter(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_reporter() : this(msparserPINVOKE.new_ms_quant_reporter__SWIG_0(), true) {
  }

  /// <summary>
  /// A native copy of src; an error from the native copy is thrown here through the
  /// pending-exception check.
  /// </summary>
  public ms_quant_reporter(ms_quant_reporter src) : this(msparserPINVOKE.new_ms_quant_reporter__SWIG_1(ms_quant_reporter.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_reporter_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_reporter right) {
    msparserPINVOKE.ms_quant_reporter_copyFrom(swigCPtr, ms_quant_reporter.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_reporter_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_reporter_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_reporter_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// The tolerance is exchanged as a string, so a numeric value must be formatted by the caller and
  /// is not checked on this side.
  /// </summary>
  public bool haveReporterTol() {
    bool ret = msparserPINVOKE.ms_quant_reporter_haveReporterTol(swigCPtr);
    return ret;
  }

  public string getReporterTol() {
    string ret = msparserPINVOKE.ms_quant_reporter_getReporterTol(swigCPtr);
    return ret;
  }

  public void setReporterTol(string value) {
    msparserPINVOKE.ms_quant_reporter_setReporterTol(swigCPtr, value);
  }

  public void dropReporterTol() {
    msparserPINVOKE.ms_quant_reporter_dropReporterTol(swigCPtr);
  }

  public string getReporterTolSchemaType() {
    string ret = msparserPINVOKE.ms_quant_reporter_getReporterTolSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The unit is kept as a separate setting from the tolerance value, so setting or dropping one
  /// leaves the other untouched on this side.
  /// </summary>
  public bool haveReporterTolUnit() {
    bool ret = msparserPINVOKE.ms_quant_reporter_haveReporterTolUnit(swigCPtr);
    return ret;
  }

  public string getReporterTolUnit() {
    string ret = msparserPINVOKE.ms_quant_reporter_getReporterTolUnit(swigCPtr);
    return ret;
  }

  public void setReporterTolUnit(string value) {
    msparserPINVOKE.ms_quant_reporter_setReporterTolUnit(swigCPtr, value);
  }

  public void dropReporterTolUnit() {
    msparserPINVOKE.ms_quant_reporter_dropReporterTolUnit(swigCPtr);
  }

  public string getReporterTolUnitSchemaType() {
    string ret = msparserPINVOKE.ms_quant_reporter_getReporterTolUnitSchemaType(swigCPtr);
    return ret;
  }

}

}

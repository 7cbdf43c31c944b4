/*
 * Wraps a native ms_quant_protocol object that exposes child objects for reporter, precursor,
 * multiplex, replicate and average, each through a get, set and schema type call. Calls go through
 * msparserPINVOKE with the stored handle, and the class uses the same create, copy, dispose and
 * release scheme as the other wrappers. Child getters return wrappers that do not own the pointer
 * the native call returns. Setters pass a child's handle in without changing the child wrapper's
 * ownership.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_protocol : ms_xml_IValidatable {
  /// <summary>
  /// Handle for this type, stored apart from the handle that the ms_xml_IValidatable base receives
  /// through the upcast.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_quant_protocol(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_protocol_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_protocol obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Moves ownership out: the flag is cleared first so Dispose zeroes the handle without deleting,
  /// and the returned handle remains valid.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_protocol obj) {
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
  /// Only the protocol's own native object is deleted here; child wrappers handed out by the
  /// getters were created with ownership false, so their Dispose never deletes native memory.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_protocol(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_protocol() : this(msparserPINVOKE.new_ms_quant_protocol__SWIG_0(), true) {
  }

  public ms_quant_protocol(ms_quant_protocol src) : this(msparserPINVOKE.new_ms_quant_protocol__SWIG_1(ms_quant_protocol.getCPtr(src)), true) {
    // Any exception recorded by the native copy is rethrown here, after the wrapper has taken
    // ownership.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_protocol_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_protocol right) {
    msparserPINVOKE.ms_quant_protocol_copyFrom(swigCPtr, ms_quant_protocol.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_protocol_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_protocol_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public string getType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getType(swigCPtr);
    return ret;
  }

  public void setNull() {
    msparserPINVOKE.ms_quant_protocol_setNull(swigCPtr);
  }

  public ms_quant_reporter getReporter() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_protocol_getReporter(swigCPtr);
    // A zero pointer becomes null. Otherwise a new wrapper with ownership false is made on every
    // call, so repeated calls give distinct wrappers, and disposing one leaves the native object
    // in place.
    ms_quant_reporter ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_reporter(cPtr, false);
    return ret;
  }

  public void setReporter(ms_quant_reporter reporter) {
    // A null reporter is passed as a zero handle; the reporter wrapper keeps its own ownership
    // flag, because nothing here changes it.
    msparserPINVOKE.ms_quant_protocol_setReporter(swigCPtr, ms_quant_reporter.getCPtr(reporter));
  }

  public string getReporterSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getReporterSchemaType(swigCPtr);
    return ret;
  }

  public ms_quant_precursor getPrecursor() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_protocol_getPrecursor(swigCPtr);
    // Same null and ownership handling as getReporter: the wrapper is new on each call and does
    // not own the pointer.
    ms_quant_precursor ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_precursor(cPtr, false);
    return ret;
  }

  public void setPrecursor(ms_quant_precursor precursor) {
    // A null precursor is sent as a zero handle; the argument wrapper's ownership flag is left as
    // it was.
    msparserPINVOKE.ms_quant_protocol_setPrecursor(swigCPtr, ms_quant_precursor.getCPtr(precursor));
  }

  public string getPrecursorSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getPrecursorSchemaType(swigCPtr);
    return ret;
  }

  public ms_quant_multiplex getMultiplex() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_protocol_getMultiplex(swigCPtr);
    // Returns null for a zero pointer, otherwise a non-owning wrapper that is new on each call.
    ms_quant_multiplex ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_multiplex(cPtr, false);
    return ret;
  }

  public void setMultiplex(ms_quant_multiplex multiplex) {
    msparserPINVOKE.ms_quant_protocol_setMultiplex(swigCPtr, ms_quant_multiplex.getCPtr(multiplex));
  }

  public string getMultiplexSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getMultiplexSchemaType(swigCPtr);
    return ret;
  }

  public ms_quant_replicate getReplicate() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_protocol_getReplicate(swigCPtr);
    // Same handling as the other child getters: the wrapper is non-owning and built fresh from the
    // returned pointer.
    ms_quant_replicate ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_replicate(cPtr, false);
    return ret;
  }

  public void setReplicate(ms_quant_replicate replicate) {
    msparserPINVOKE.ms_quant_protocol_setReplicate(swigCPtr, ms_quant_replicate.getCPtr(replicate));
  }

  public string getReplicateSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getReplicateSchemaType(swigCPtr);
    return ret;
  }

  public ms_quant_average getAverage() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_protocol_getAverage(swigCPtr);
    // A zero pointer gives null; any other pointer is wrapped with ownership false.
    ms_quant_average ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_average(cPtr, false);
    return ret;
  }

  public void setAverage(ms_quant_average average) {
    // A null average is passed as a zero handle; the caller keeps control of the argument
    // wrapper's lifetime.
    msparserPINVOKE.ms_quant_protocol_setAverage(swigCPtr, ms_quant_average.getCPtr(average));
  }

  /// <summary>
  /// Each schema type getter returns the native string directly, with no caching in the wrapper.
  /// </summary>
  public string getAverageSchemaType() {
    string ret = msparserPINVOKE.ms_quant_protocol_getAverageSchemaType(swigCPtr);
    return ret;
  }

}

}

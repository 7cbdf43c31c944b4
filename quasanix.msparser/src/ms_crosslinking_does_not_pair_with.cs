/*
 * Wraps one native schema element whose value is an optional mod file name. haveModFileName tests
 * whether it is set, setModFileName stores it, getModFileName reads it and dropModFileName removes
 * it. The element can be built empty or copied, reset with defaultValues, filled from another
 * instance with copyFrom, and validated shallowly or deeply against an ms_xml_schema. Each call
 * passes swigCPtr to the native side.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_crosslinking_does_not_pair_with : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  internal ms_crosslinking_does_not_pair_with(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_does_not_pair_with_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_does_not_pair_with obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if the wrapper does not own the object. Otherwise it clears ownership before Dispose so
  /// the native object survives, and returns the handle copied beforehand.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_does_not_pair_with obj) {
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
  /// The lock on the wrapper stops two concurrent Dispose calls from both deleting the native
  /// object.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_does_not_pair_with(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_does_not_pair_with() : this(msparserPINVOKE.new_ms_crosslinking_does_not_pair_with__SWIG_0(), true) {
  }

  /// <summary>
  /// Any error that the native copy recorded is rethrown here, before the new wrapper can be used.
  /// </summary>
  public ms_crosslinking_does_not_pair_with(ms_crosslinking_does_not_pair_with src) : this(msparserPINVOKE.new_ms_crosslinking_does_not_pair_with__SWIG_1(ms_crosslinking_does_not_pair_with.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_does_not_pair_with_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_does_not_pair_with right) {
    msparserPINVOKE.ms_crosslinking_does_not_pair_with_copyFrom(swigCPtr, ms_crosslinking_does_not_pair_with.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Call this before getModFileName to tell a missing value from a set one, since the getter alone
  /// does not report whether the value is present.
  /// </summary>
  public bool haveModFileName() {
    bool ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_haveModFileName(swigCPtr);
    return ret;
  }

  public string getModFileName() {
    string ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_getModFileName(swigCPtr);
    return ret;
  }

  public void setModFileName(string value) {
    msparserPINVOKE.ms_crosslinking_does_not_pair_with_setModFileName(swigCPtr, value);
  }

  public void dropModFileName() {
    msparserPINVOKE.ms_crosslinking_does_not_pair_with_dropModFileName(swigCPtr);
  }

  public string getModFileNameSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_does_not_pair_with_getModFileNameSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native ms_quant_unmodified object, forwarding each call to msparserPINVOKE with the
 * stored native pointer. Besides validation and schema-type members, it carries a content string
 * read and written with getContent and setContent. It also has optional site and position strings,
 * each with have, get, set and drop calls. Ownership and disposal follow the same rules as
 * ms_quant_specificity: public constructors own the native object, which Dispose deletes at most
 * once.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_unmodified : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer and the ownership flag, while swigCPtr keeps the pointer
  /// this class's own native calls use.
  /// </summary>
  internal ms_quant_unmodified(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_unmodified_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_unmodified obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// It throws if the wrapper does not own the object. Otherwise it clears ownership before
  /// Dispose, so Dispose skips the delete, and returns the pointer saved beforehand.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_unmodified obj) {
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
  /// The native object is deleted only when the handle is non-zero and owned, with the flag cleared
  /// first. base.Dispose runs even when the handle is already zero.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_unmodified(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_unmodified() : this(msparserPINVOKE.new_ms_quant_unmodified__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src is sent as a zero handle, and a native exception pending after the copy is
  /// rethrown.
  /// </summary>
  public ms_quant_unmodified(ms_quant_unmodified src) : this(msparserPINVOKE.new_ms_quant_unmodified__SWIG_1(ms_quant_unmodified.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_unmodified_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_unmodified right) {
    msparserPINVOKE.ms_quant_unmodified_copyFrom(swigCPtr, ms_quant_unmodified.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_unmodified_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_unmodified_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Content has no have or drop pair, unlike site and position below, and the string passes to and
  /// from the native side unchanged.
  /// </summary>
  public string getContent() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getContent(swigCPtr);
    return ret;
  }

  public void setContent(string value) {
    msparserPINVOKE.ms_quant_unmodified_setContent(swigCPtr, value);
  }

  public string getContentSchemaType() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getContentSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Call haveSite before getSite to tell whether a site is set; what getSite returns when none is
  /// set is decided on the native side.
  /// </summary>
  public bool haveSite() {
    bool ret = msparserPINVOKE.ms_quant_unmodified_haveSite(swigCPtr);
    return ret;
  }

  public string getSite() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getSite(swigCPtr);
    return ret;
  }

  public void setSite(string site) {
    msparserPINVOKE.ms_quant_unmodified_setSite(swigCPtr, site);
  }

  public void dropSite() {
    msparserPINVOKE.ms_quant_unmodified_dropSite(swigCPtr);
  }

  public string getSiteSchemaType() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getSiteSchemaType(swigCPtr);
    return ret;
  }

  public bool havePosition() {
    bool ret = msparserPINVOKE.ms_quant_unmodified_havePosition(swigCPtr);
    return ret;
  }

  public string getPosition() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getPosition(swigCPtr);
    return ret;
  }

  public void setPosition(string position) {
    msparserPINVOKE.ms_quant_unmodified_setPosition(swigCPtr, position);
  }

  public void dropPosition() {
    msparserPINVOKE.ms_quant_unmodified_dropPosition(swigCPtr);
  }

  public string getPositionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_unmodified_getPositionSchemaType(swigCPtr);
    return ret;
  }

}

}

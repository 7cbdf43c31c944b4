/*
 * Wraps a native cross-reference record as a subclass of ms_xml_IValidatable, keeping a typed
 * handle beside the base's upcast view of the same object. Three optional string values (text,
 * source and url) are read and edited through forwarded native calls, and the record can be
 * copied, reset, validated against an ms_xml_schema or compared with another record. Disposal
 * frees the native object only when this wrapper owns it, then passes on to the base class.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_umod_xref : ms_xml_IValidatable {
  /// <summary>
  /// Typed pointer to the native object; it is zeroed on disposal while the base clears its own
  /// copy.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer converted by ms_umod_xref_SWIGUpcast together with the ownership
  /// flag, which the base stores as swigCMemOwn.
  /// </summary>
  internal ms_umod_xref(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_xref_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_xref obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Ownership hand-off: the flag is cleared before Dispose, so the native object survives and the
  /// returned pointer stays valid; a non-owning wrapper throws.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_xref obj) {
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
    // Locked so that only one thread can take the owned branch and call delete.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_xref(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // The base is disposed after this class has cleared the flag and zeroed its handle.
      base.Dispose(disposing);
    }
  }

  public ms_umod_xref() : this(msparserPINVOKE.new_ms_umod_xref__SWIG_0(), true) {
  }

  public ms_umod_xref(ms_umod_xref src) : this(msparserPINVOKE.new_ms_umod_xref__SWIG_1(ms_umod_xref.getCPtr(src)), true) {
    // Copy construction can fail in native code; this check turns the queued failure into a thrown
    // exception.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public  void defaultValues() {
    msparserPINVOKE.ms_umod_xref_defaultValues(swigCPtr);
  }

  public  void copyFrom(ms_umod_xref right) {
    // No pending-exception check follows this copy, unlike the copy constructor.
    msparserPINVOKE.ms_umod_xref_copyFrom(swigCPtr, ms_umod_xref.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_xref_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_xref_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_xref_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Each of the three string values has have, get, set, drop and schema-type calls, all passed
  /// straight through to native code.
  /// </summary>
  public  bool haveText() {
    bool ret = msparserPINVOKE.ms_umod_xref_haveText(swigCPtr);
    return ret;
  }

  public  string getText() {
    string ret = msparserPINVOKE.ms_umod_xref_getText(swigCPtr);
    return ret;
  }

  public  void setText(string value) {
    msparserPINVOKE.ms_umod_xref_setText(swigCPtr, value);
  }

  public  void dropText() {
    msparserPINVOKE.ms_umod_xref_dropText(swigCPtr);
  }

  public  string getTextSchemaType() {
    string ret = msparserPINVOKE.ms_umod_xref_getTextSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveSource() {
    bool ret = msparserPINVOKE.ms_umod_xref_haveSource(swigCPtr);
    return ret;
  }

  public  string getSource() {
    string ret = msparserPINVOKE.ms_umod_xref_getSource(swigCPtr);
    return ret;
  }

  public  void setSource(string value) {
    msparserPINVOKE.ms_umod_xref_setSource(swigCPtr, value);
  }

  public  void dropSource() {
    msparserPINVOKE.ms_umod_xref_dropSource(swigCPtr);
  }

  public  string getSourceSchemaType() {
    string ret = msparserPINVOKE.ms_umod_xref_getSourceSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveUrl() {
    bool ret = msparserPINVOKE.ms_umod_xref_haveUrl(swigCPtr);
    return ret;
  }

  public  string getUrl() {
    string ret = msparserPINVOKE.ms_umod_xref_getUrl(swigCPtr);
    return ret;
  }

  public  void setUrl(string value) {
    msparserPINVOKE.ms_umod_xref_setUrl(swigCPtr, value);
  }

  public  void dropUrl() {
    msparserPINVOKE.ms_umod_xref_dropUrl(swigCPtr);
  }

  public  string getUrlSchemaType() {
    string ret = msparserPINVOKE.ms_umod_xref_getUrlSchemaType(swigCPtr);
    return ret;
  }

  public  bool isSameAs(ms_umod_xref right) {
    bool ret = msparserPINVOKE.ms_umod_xref_isSameAs(swigCPtr, ms_umod_xref.getCPtr(right));
    // A native failure during comparison is rethrown here before the result is returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

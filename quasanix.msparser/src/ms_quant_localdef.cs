/*
 * Wraps a native local-definition element holding a title string, an optional delta composition,
 * and two indexed lists, one of specificities and one of ignored compositions. Lifetime and
 * ownership follow the shared pattern: owned native objects from the public constructors, a locked
 * single delete in Dispose, and ownership transfer through swigRelease. List and delta getters
 * return wrappers that do not own their native object, so disposing them never deletes it. List
 * edits go through native append, update, delete and clear calls addressed by integer index.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_quant_localdef : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// Keeps the raw pointer and passes the upcast pointer to the validatable base.
  /// </summary>
  internal ms_quant_localdef(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_localdef_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_localdef obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_quant_localdef obj) {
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
  /// The ownership flag is cleared before the native delete and the handle is zeroed after it, so a
  /// repeated Dispose only reaches the base.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_localdef(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_localdef() : this(msparserPINVOKE.new_ms_quant_localdef__SWIG_0(), true) {
  }

  public ms_quant_localdef(ms_quant_localdef src) : this(msparserPINVOKE.new_ms_quant_localdef__SWIG_1(ms_quant_localdef.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_localdef_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_localdef right) {
    msparserPINVOKE.ms_quant_localdef_copyFrom(swigCPtr, ms_quant_localdef.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_localdef_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_localdef_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_localdef_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Specificities form an indexed list with count, clear, append, get, update and delete calls,
  /// and each index is interpreted by native code.
  /// </summary>
  public int getNumberOfSpecificities() {
    int ret = msparserPINVOKE.ms_quant_localdef_getNumberOfSpecificities(swigCPtr);
    return ret;
  }

  public void clearSpecificities() {
    msparserPINVOKE.ms_quant_localdef_clearSpecificities(swigCPtr);
  }

  /// <summary>
  /// A null specificity is forwarded as a zero handle, with no pending-exception check after the
  /// append.
  /// </summary>
  public void appendSpecificity(ms_quant_specificity specificity) {
    msparserPINVOKE.ms_quant_localdef_appendSpecificity(swigCPtr, ms_quant_specificity.getCPtr(specificity));
  }

  /// <summary>
  /// A zero pointer from native code becomes null. Otherwise the wrapper is built with ownership
  /// false, so its Dispose will not call the native delete.
  /// </summary>
  public ms_quant_specificity getSpecificity(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_localdef_getSpecificity(swigCPtr, idx);
    ms_quant_specificity ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_specificity(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Returns the native result unchanged, and the index is not checked against
  /// getNumberOfSpecificities on the C# side.
  /// </summary>
  public bool updateSpecificity(int idx, ms_quant_specificity specificity) {
    bool ret = msparserPINVOKE.ms_quant_localdef_updateSpecificity(swigCPtr, idx, ms_quant_specificity.getCPtr(specificity));
    return ret;
  }

  public bool deleteSpecificity(int idx) {
    bool ret = msparserPINVOKE.ms_quant_localdef_deleteSpecificity(swigCPtr, idx);
    return ret;
  }

  public string getSpecificitySchemaType() {
    string ret = msparserPINVOKE.ms_quant_localdef_getSpecificitySchemaType(swigCPtr);
    return ret;
  }

  public bool haveDelta() {
    bool ret = msparserPINVOKE.ms_quant_localdef_haveDelta(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Like getSpecificity, returns null for a zero pointer and otherwise a non-owning wrapper around
  /// the native delta.
  /// </summary>
  public ms_quant_composition getDelta() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_localdef_getDelta(swigCPtr);
    ms_quant_composition ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_composition(cPtr, false);
    return ret;
  }

  /// <summary>
  /// A null delta is passed as a zero handle, and the wrapper passed in keeps its own ownership
  /// state.
  /// </summary>
  public void setDelta(ms_quant_composition delta) {
    msparserPINVOKE.ms_quant_localdef_setDelta(swigCPtr, ms_quant_composition.getCPtr(delta));
  }

  public void dropDelta() {
    msparserPINVOKE.ms_quant_localdef_dropDelta(swigCPtr);
  }

  public string getDeltaSchemaType() {
    string ret = msparserPINVOKE.ms_quant_localdef_getDeltaSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Ignores mirror the specificity list but hold compositions, the same type as the delta.
  /// </summary>
  public int getNumberOfIgnores() {
    int ret = msparserPINVOKE.ms_quant_localdef_getNumberOfIgnores(swigCPtr);
    return ret;
  }

  public void clearIgnores() {
    msparserPINVOKE.ms_quant_localdef_clearIgnores(swigCPtr);
  }

  public void appendIgnore(ms_quant_composition ignore) {
    msparserPINVOKE.ms_quant_localdef_appendIgnore(swigCPtr, ms_quant_composition.getCPtr(ignore));
  }

  /// <summary>
  /// Returns a non-owning wrapper, or null when the native pointer is zero.
  /// </summary>
  public ms_quant_composition getIgnore(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_localdef_getIgnore(swigCPtr, idx);
    ms_quant_composition ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_composition(cPtr, false);
    return ret;
  }

  public bool updateIgnore(int idx, ms_quant_composition ignore) {
    bool ret = msparserPINVOKE.ms_quant_localdef_updateIgnore(swigCPtr, idx, ms_quant_composition.getCPtr(ignore));
    return ret;
  }

  /// <summary>
  /// Index checking, if any, happens in native code, and the bool result is passed through.
  /// </summary>
  public bool deleteIgnore(int idx) {
    bool ret = msparserPINVOKE.ms_quant_localdef_deleteIgnore(swigCPtr, idx);
    return ret;
  }

  public string getIgnoreSchemaType() {
    string ret = msparserPINVOKE.ms_quant_localdef_getIgnoreSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Title is a plain optional string with the usual have, get, set and drop calls.
  /// </summary>
  public bool haveTitle() {
    bool ret = msparserPINVOKE.ms_quant_localdef_haveTitle(swigCPtr);
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_quant_localdef_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_quant_localdef_setTitle(swigCPtr, value);
  }

  public void dropTitle() {
    msparserPINVOKE.ms_quant_localdef_dropTitle(swigCPtr);
  }

  public string getTitleSchemaType() {
    string ret = msparserPINVOKE.ms_quant_localdef_getTitleSchemaType(swigCPtr);
    return ret;
  }
}
}

/*
 * Wraps a native crosslinking method definition. It combines three string values, name,
 * description and strategy, with five nested objects: linkers, accessions, scope, filters and
 * settings. Each value has a have/get/set/drop group plus a schema-type getter, and every call
 * forwards the stored handle to msparserPINVOKE. String getters return the native string directly.
 * Object getters turn a zero pointer into null and otherwise return a non-owning wrapper, so the
 * method object stays the owner of the parts it hands out. Construction, copying, release and
 * Dispose follow the same ownership rules as the other crosslinking wrappers.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_method : ms_xml_IValidatable {
  /// <summary>
  /// Holds the derived native pointer used by every forwarding call below. It is reset to zero in
  /// Dispose.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_crosslinking_method(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_method_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_method obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws ApplicationException unless this wrapper owns its memory. Otherwise it returns the
  /// saved handle after Dispose has dropped it without deleting the object.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_method obj) {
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
    // The handle check runs inside the lock, so concurrent or repeated calls delete the native
    // method at most once.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_method(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_method() : this(msparserPINVOKE.new_ms_crosslinking_method__SWIG_0(), true) {
  }

  public ms_crosslinking_method(ms_crosslinking_method src) : this(msparserPINVOKE.new_ms_crosslinking_method__SWIG_1(ms_crosslinking_method.getCPtr(src)), true) {
    // A native error recorded during the copy is rethrown here, after the new wrapper already owns
    // the returned pointer.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_method_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_method right) {
    msparserPINVOKE.ms_crosslinking_method_copyFrom(swigCPtr, ms_crosslinking_method.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_method_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_method_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// A have call is the way to test for a value before reading it. The get calls below return the
  /// native result without checking it first.
  /// </summary>
  public bool haveName() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveName(swigCPtr);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The string is handed to the native setter unchanged.
  /// </summary>
  public void setName(string value) {
    msparserPINVOKE.ms_crosslinking_method_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_crosslinking_method_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveDescription() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveDescription(swigCPtr);
    return ret;
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getDescription(swigCPtr);
    return ret;
  }

  public void setDescription(string value) {
    msparserPINVOKE.ms_crosslinking_method_setDescription(swigCPtr, value);
  }

  public void dropDescription() {
    msparserPINVOKE.ms_crosslinking_method_dropDescription(swigCPtr);
  }

  public string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

  public bool haveStrategy() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveStrategy(swigCPtr);
    return ret;
  }

  public string getStrategy() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getStrategy(swigCPtr);
    return ret;
  }

  public void setStrategy(string value) {
    msparserPINVOKE.ms_crosslinking_method_setStrategy(swigCPtr, value);
  }

  public void dropStrategy() {
    msparserPINVOKE.ms_crosslinking_method_dropStrategy(swigCPtr);
  }

  public string getStrategySchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getStrategySchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Linkers is the first of five object-valued parts. All five share the same pattern: a bool have
  /// call, a getter that may return null, a setter taking a wrapper, a drop call and a schema-type
  /// getter.
  /// </summary>
  public bool haveLinkers() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveLinkers(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A zero pointer means null. Otherwise the result is a new ms_crosslinking_linkers wrapper with
  /// ownership false, built fresh on each call, so two calls never return the same C# object.
  /// </summary>
  public ms_crosslinking_linkers getLinkers() {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_method_getLinkers(swigCPtr);
    ms_crosslinking_linkers ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_linkers(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Passes the argument's handle, so null reaches the native setter as a zero pointer. The
  /// caller's wrapper keeps its own ownership flag unchanged.
  /// </summary>
  public void setLinkers(ms_crosslinking_linkers linkers) {
    msparserPINVOKE.ms_crosslinking_method_setLinkers(swigCPtr, ms_crosslinking_linkers.getCPtr(linkers));
  }

  public void dropLinkers() {
    msparserPINVOKE.ms_crosslinking_method_dropLinkers(swigCPtr);
  }

  public string getLinkersSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getLinkersSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAccessions() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveAccessions(swigCPtr);
    return ret;
  }

  public ms_crosslinking_accessions getAccessions() {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_method_getAccessions(swigCPtr);
    // Built with ownership false, so disposing the returned accessions wrapper leaves the native
    // part in place.
    ms_crosslinking_accessions ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_accessions(cPtr, false);
    return ret;
  }

  public void setAccessions(ms_crosslinking_accessions accessions) {
    msparserPINVOKE.ms_crosslinking_method_setAccessions(swigCPtr, ms_crosslinking_accessions.getCPtr(accessions));
  }

  public void dropAccessions() {
    msparserPINVOKE.ms_crosslinking_method_dropAccessions(swigCPtr);
  }

  public string getAccessionsSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getAccessionsSchemaType(swigCPtr);
    return ret;
  }

  public bool haveScope() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveScope(swigCPtr);
    return ret;
  }

  public ms_crosslinking_scope getScope() {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_method_getScope(swigCPtr);
    // Null is returned only for a zero pointer. Any other result becomes a new non-owning scope
    // wrapper.
    ms_crosslinking_scope ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_scope(cPtr, false);
    return ret;
  }

  public void setScope(ms_crosslinking_scope scope) {
    msparserPINVOKE.ms_crosslinking_method_setScope(swigCPtr, ms_crosslinking_scope.getCPtr(scope));
  }

  public void dropScope() {
    msparserPINVOKE.ms_crosslinking_method_dropScope(swigCPtr);
  }

  public string getScopeSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getScopeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFilters() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveFilters(swigCPtr);
    return ret;
  }

  public ms_crosslinking_filters getFilters() {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_method_getFilters(swigCPtr);
    // A filters wrapper read here does not own its native object and must not be released with
    // swigRelease, which would throw.
    ms_crosslinking_filters ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_filters(cPtr, false);
    return ret;
  }

  public void setFilters(ms_crosslinking_filters filters) {
    msparserPINVOKE.ms_crosslinking_method_setFilters(swigCPtr, ms_crosslinking_filters.getCPtr(filters));
  }

  public void dropFilters() {
    msparserPINVOKE.ms_crosslinking_method_dropFilters(swigCPtr);
  }

  public string getFiltersSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getFiltersSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSettings() {
    bool ret = msparserPINVOKE.ms_crosslinking_method_haveSettings(swigCPtr);
    return ret;
  }

  public ms_crosslinking_settings getSettings() {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_method_getSettings(swigCPtr);
    ms_crosslinking_settings ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_settings(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Settings follow the same handle rule as the other setters: null becomes a zero pointer.
  /// </summary>
  public void setSettings(ms_crosslinking_settings settings) {
    msparserPINVOKE.ms_crosslinking_method_setSettings(swigCPtr, ms_crosslinking_settings.getCPtr(settings));
  }

  public void dropSettings() {
    msparserPINVOKE.ms_crosslinking_method_dropSettings(swigCPtr);
  }

  public string getSettingsSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_method_getSettingsSchemaType(swigCPtr);
    return ret;
  }

}

}

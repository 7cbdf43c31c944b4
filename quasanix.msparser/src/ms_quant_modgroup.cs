/*
 * Wraps a native modification-group object so .NET code can build, copy, query and validate it;
 * each public method passes this wrapper's handle to the matching msparserPINVOKE function. The
 * group holds three index-addressed lists: mod file strings, ms_quant_unmodified elements and
 * ms_quant_localdef elements. It also holds optional name, mode and required values. The ownership
 * flag swigCMemOwn decides whether Dispose deletes the native object: the public constructors set
 * it, while element wrappers returned by the getters leave it off.
 */
using System;

namespace quasanix.msparser {

public class ms_quant_modgroup : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer converted by ms_quant_modgroup_SWIGUpcast, while this
  /// class keeps the unconverted one, so each level calls native code with the pointer its own
  /// functions expect. HandleRef keeps this wrapper reachable during every call that uses it.
  /// </summary>
  internal ms_quant_modgroup(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_modgroup_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper becomes a zero handle, so passing null to copyFrom, the copy constructor or an
  /// append reaches native code as a null pointer instead of failing here.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_modgroup obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native pointer to a new owner. The pointer is read before Dispose because Dispose
  /// zeroes swigCPtr. The flag is cleared first so Dispose skips the native delete. A null argument
  /// yields a zero handle.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_modgroup obj) {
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
  /// The lock stops two concurrent disposals from both seeing a live handle. The native delete runs
  /// only for a non-zero, owned handle, and the flag is cleared before it, so a repeated Dispose
  /// deletes nothing but still reaches base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_modgroup(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_modgroup() : this(msparserPINVOKE.new_ms_quant_modgroup__SWIG_0(), true) {
  }

  /// <summary>
  /// The copy is owned by this wrapper; a null src reaches native code as a null pointer, and any
  /// native error is rethrown via SWIGPendingException.
  /// </summary>
  public ms_quant_modgroup(ms_quant_modgroup src) : this(msparserPINVOKE.new_ms_quant_modgroup__SWIG_1(ms_quant_modgroup.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_modgroup_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Overwrites this object from right in place; unlike the copy constructor, no pending native
  /// exception is checked afterwards.
  /// </summary>
  public void copyFrom(ms_quant_modgroup right) {
    msparserPINVOKE.ms_quant_modgroup_copyFrom(swigCPtr, ms_quant_modgroup.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both validators pass the schema's handle, which is zero when pSchemaFileObj is null, and
  /// return the native string unchanged.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_modgroup_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_modgroup_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Mod files are plain strings addressed by int index; findModFile returns the native int as is,
  /// with no not-found value interpreted here.
  /// </summary>
  public int getNumberOfModFiles() {
    int ret = msparserPINVOKE.ms_quant_modgroup_getNumberOfModFiles(swigCPtr);
    return ret;
  }

  public void clearModFiles() {
    msparserPINVOKE.ms_quant_modgroup_clearModFiles(swigCPtr);
  }

  public void appendModFile(string mod) {
    msparserPINVOKE.ms_quant_modgroup_appendModFile(swigCPtr, mod);
  }

  public int findModFile(string mod) {
    int ret = msparserPINVOKE.ms_quant_modgroup_findModFile(swigCPtr, mod);
    return ret;
  }

  public string getModFile(int idx) {
    string ret = msparserPINVOKE.ms_quant_modgroup_getModFile(swigCPtr, idx);
    return ret;
  }

  public bool deleteModFile(int idx) {
    bool ret = msparserPINVOKE.ms_quant_modgroup_deleteModFile(swigCPtr, idx);
    return ret;
  }

  public string getModFileSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getModFileSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfUnmodified() {
    int ret = msparserPINVOKE.ms_quant_modgroup_getNumberOfUnmodified(swigCPtr);
    return ret;
  }

  public void clearUnmodified() {
    msparserPINVOKE.ms_quant_modgroup_clearUnmodified(swigCPtr);
  }

  public void appendUnmodified(ms_quant_unmodified unmodified) {
    msparserPINVOKE.ms_quant_modgroup_appendUnmodified(swigCPtr, ms_quant_unmodified.getCPtr(unmodified));
  }

  /// <summary>
  /// A zero pointer becomes null; otherwise the wrapper is built with cMemoryOwn false, so
  /// disposing it deletes nothing and swigRelease on it throws.
  /// </summary>
  public ms_quant_unmodified getUnmodified(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_modgroup_getUnmodified(swigCPtr, idx);
    ms_quant_unmodified ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_unmodified(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Index and replacement handle go straight to native code and its bool comes back; the
  /// local-definition list follows the same pattern.
  /// </summary>
  public bool updateUnmodified(int idx, ms_quant_unmodified unmodified) {
    bool ret = msparserPINVOKE.ms_quant_modgroup_updateUnmodified(swigCPtr, idx, ms_quant_unmodified.getCPtr(unmodified));
    return ret;
  }

  public bool deleteUnmodified(int idx) {
    bool ret = msparserPINVOKE.ms_quant_modgroup_deleteUnmodified(swigCPtr, idx);
    return ret;
  }

  public string getUnmodifiedSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getUnmodifiedSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfLocalDefinitions() {
    int ret = msparserPINVOKE.ms_quant_modgroup_getNumberOfLocalDefinitions(swigCPtr);
    return ret;
  }

  public void clearLocalDefinitions() {
    msparserPINVOKE.ms_quant_modgroup_clearLocalDefinitions(swigCPtr);
  }

  public void appendLocalDefinition(ms_quant_localdef localdef) {
    msparserPINVOKE.ms_quant_modgroup_appendLocalDefinition(swigCPtr, ms_quant_localdef.getCPtr(localdef));
  }

  public ms_quant_localdef getLocalDefinition(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_modgroup_getLocalDefinition(swigCPtr, idx);
    ms_quant_localdef ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_localdef(cPtr, false);
    return ret;
  }

  public bool updateLocalDefinition(int idx, ms_quant_localdef localdef) {
    bool ret = msparserPINVOKE.ms_quant_modgroup_updateLocalDefinition(swigCPtr, idx, ms_quant_localdef.getCPtr(localdef));
    return ret;
  }

  public bool deleteLocalDefinition(int idx) {
    bool ret = msparserPINVOKE.ms_quant_modgroup_deleteLocalDefinition(swigCPtr, idx);
    return ret;
  }

  public string getLocalDefinitionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getLocalDefinitionSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Name, mode and required each offer a have query, a getter, a setter, a drop call and a
  /// schema-type query, all forwarded directly to the native object.
  /// </summary>
  public bool haveName() {
    bool ret = msparserPINVOKE.ms_quant_modgroup_haveName(swigCPtr);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_quant_modgroup_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_quant_modgroup_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMode() {
    bool ret = msparserPINVOKE.ms_quant_modgroup_haveMode(swigCPtr);
    return ret;
  }

  public string getMode() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getMode(swigCPtr);
    return ret;
  }

  public void setMode(string value) {
    msparserPINVOKE.ms_quant_modgroup_setMode(swigCPtr, value);
  }

  public void dropMode() {
    msparserPINVOKE.ms_quant_modgroup_dropMode(swigCPtr);
  }

  public string getModeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getModeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveRequired() {
    bool ret = msparserPINVOKE.ms_quant_modgroup_haveRequired(swigCPtr);
    return ret;
  }

  public bool isRequired() {
    bool ret = msparserPINVOKE.ms_quant_modgroup_isRequired(swigCPtr);
    return ret;
  }

  public void setRequired(bool value) {
    msparserPINVOKE.ms_quant_modgroup_setRequired(swigCPtr, value);
  }

  public void dropRequired() {
    msparserPINVOKE.ms_quant_modgroup_dropRequired(swigCPtr);
  }

  public string getRequiredSchemaType() {
    string ret = msparserPINVOKE.ms_quant_modgroup_getRequiredSchemaType(swigCPtr);
    return ret;
  }
}

}

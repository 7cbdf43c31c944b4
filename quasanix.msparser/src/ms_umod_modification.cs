/*
 * Wraps a native modification object in a managed class whose methods forward to msparserPINVOKE
 * with the stored handle. It can be built empty, as a copy, or from ms_quant_localdef or
 * ms_quant_unmodified input, and copyFrom offers the same three sources for an existing object. It
 * holds four index-based lists (specificities, ignores, alternate names, xrefs), an optional delta
 * composition, and optional scalar fields using have/get/set/drop. Element wrappers returned by
 * get methods borrow the native element, while getModFileList returns an owning VectorString. Only
 * some calls check for a pending native error and rethrow it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_modification : ms_xml_IValidatable {
  /// <summary>
  /// Pointer to the native object as this derived type; the base holds the upcast pointer, and
  /// zeroing this one on Dispose makes later disposals skip the native delete.
  /// </summary>
  private HandleRef swigCPtr;
  
  /// <summary>
  /// Passes the upcast pointer to the base so base-class calls see the same native object;
  /// cMemoryOwn tells Dispose whether to delete it.
  /// </summary>
  internal ms_umod_modification(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_modification_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  
  /// <summary>
  /// Null becomes a zero handle so native calls receive a null pointer instead of failing here.
  /// </summary>
  internal static HandleRef getCPtr(ms_umod_modification obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
  
  /// <summary>
  /// Transfers ownership to the caller by clearing the flag before Dispose, so the native object
  /// survives and its pointer is returned. Throws ApplicationException if this wrapper never owned
  /// the object; null gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_modification obj) {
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
  /// Under a lock on the instance, deletes the native object only when owned, clearing the flag
  /// first and zeroing the handle after, so a repeated call does nothing native; the base Dispose
  /// always runs.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_modification(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// New native object with default content, owned by this wrapper.
  /// </summary>
  public ms_umod_modification() : this(msparserPINVOKE.new_ms_umod_modification__SWIG_0(), true) {
  }

  /// <summary>
  /// Native copy of src, owned here; a pending native error from the copy is rethrown after
  /// construction.
  /// </summary>
  public ms_umod_modification(ms_umod_modification src) : this(msparserPINVOKE.new_ms_umod_modification__SWIG_1(ms_umod_modification.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds the native object from a localdef, with umodFile passed along to the native
  /// constructor; a null umodFile arrives as a zero handle. Native errors are rethrown.
  /// </summary>
  public ms_umod_modification(ms_quant_localdef src, ms_umod_configfile umodFile) : this(msparserPINVOKE.new_ms_umod_modification__SWIG_2(ms_quant_localdef.getCPtr(src), ms_umod_configfile.getCPtr(umodFile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds the native object from an unmodified entry and owns it; a pending native error is
  /// rethrown.
  /// </summary>
  public ms_umod_modification(ms_quant_unmodified src) : this(msparserPINVOKE.new_ms_umod_modification__SWIG_3(ms_quant_unmodified.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Recomputes masses on the native side from umodFile and quantComp; a native error raised during
  /// the call surfaces here as a managed exception.
  /// </summary>
  public void updateMasses(ms_umod_configfile umodFile, ms_quant_component quantComp) {
    msparserPINVOKE.ms_umod_modification_updateMasses(swigCPtr, ms_umod_configfile.getCPtr(umodFile), ms_quant_component.getCPtr(quantComp));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_umod_modification_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Three copyFrom overloads mirror the constructors; each overwrites this existing object in
  /// place instead of creating a new one.
  /// </summary>
  public void copyFrom(ms_umod_modification right) {
    msparserPINVOKE.ms_umod_modification_copyFrom__SWIG_0(swigCPtr, ms_umod_modification.getCPtr(right));
  }

  /// <summary>
  /// Localdef form of copyFrom; umodFile is passed through, and a pending native error is rethrown
  /// after the call.
  /// </summary>
  public void copyFrom(ms_quant_localdef right, ms_umod_configfile umodFile) {
    msparserPINVOKE.ms_umod_modification_copyFrom__SWIG_1(swigCPtr, ms_quant_localdef.getCPtr(right), ms_umod_configfile.getCPtr(umodFile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_quant_unmodified right) {
    msparserPINVOKE.ms_umod_modification_copyFrom__SWIG_2(swigCPtr, ms_quant_unmodified.getCPtr(right));
  }

  /// <summary>
  /// Compares the two native objects and returns the native verdict; a pending native error is
  /// rethrown before the result is returned.
  /// </summary>
  public bool isSameAs(ms_umod_modification right_mod) {
    bool ret = msparserPINVOKE.ms_umod_modification_isSameAs(swigCPtr, ms_umod_modification.getCPtr(right_mod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the native validation message as a string for the given schema object; validateDeep
  /// takes the same argument.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_modification_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_modification_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// The VectorString is created with ownership, so disposing it frees the native list; this
  /// differs from the borrowed element wrappers below.
  /// </summary>
  public VectorString getModFileList(uint flags) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_umod_modification_getModFileList__SWIG_0(swigCPtr, flags), true);
    return ret;
  }

  /// <summary>
  /// Calls a separate native entry point that takes no flags argument.
  /// </summary>
  public VectorString getModFileList() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_umod_modification_getModFileList__SWIG_1(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Looks up by mod file name and returns the native int result unchanged.
  /// </summary>
  public int findSpecGroup(string modFileName) {
    int ret = msparserPINVOKE.ms_umod_modification_findSpecGroup(swigCPtr, modFileName);
    return ret;
  }

  /// <summary>
  /// Specificities, ignores, alternate names and xrefs are each index-based lists with count,
  /// clear, append, get, update and delete; update and delete return a bool from the native side.
  /// </summary>
  public int getNumberOfSpecificities() {
    int ret = msparserPINVOKE.ms_umod_modification_getNumberOfSpecificities(swigCPtr);
    return ret;
  }

  public void clearSpecificities() {
    msparserPINVOKE.ms_umod_modification_clearSpecificities(swigCPtr);
  }

  public void appendSpecificity(ms_umod_specificity specificity) {
    msparserPINVOKE.ms_umod_modification_appendSpecificity(swigCPtr, ms_umod_specificity.getCPtr(specificity));
  }

  /// <summary>
  /// Borrowed wrapper (cMemoryOwn false): disposing it never deletes the specificity inside this
  /// object, and a null pointer returns null.
  /// </summary>
  public ms_umod_specificity getSpecificity(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getSpecificity(swigCPtr, idx);
    ms_umod_specificity ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_specificity(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Lookup by site; returns null when the native call yields no pointer, otherwise a non-owning
  /// wrapper.
  /// </summary>
  public ms_umod_specificity getSpecificityBySite(string site) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getSpecificityBySite(swigCPtr, site);
    ms_umod_specificity ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_specificity(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Same as getSpecificityBySite, narrowed by position as well; null when the native call finds
  /// nothing.
  /// </summary>
  public ms_umod_specificity getSpecificityBySiteAndPosition(string site, string position) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getSpecificityBySiteAndPosition(swigCPtr, site, position);
    ms_umod_specificity ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_specificity(cPtr, false);
    return ret;
  }

  public bool updateSpecificity(int idx, ms_umod_specificity specificity) {
    bool ret = msparserPINVOKE.ms_umod_modification_updateSpecificity(swigCPtr, idx, ms_umod_specificity.getCPtr(specificity));
    return ret;
  }

  public bool deleteSpecificity(int idx) {
    bool ret = msparserPINVOKE.ms_umod_modification_deleteSpecificity(swigCPtr, idx);
    return ret;
  }

  public string getSpecificitySchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getSpecificitySchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The delta is an optional single composition: have reports presence, getDelta returns a
  /// borrowed wrapper or null, setDelta hands over the composition's handle, and dropDelta removes
  /// it.
  /// </summary>
  public bool haveDelta() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveDelta(swigCPtr);
    return ret;
  }

  public ms_umod_composition getDelta() {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getDelta(swigCPtr);
    ms_umod_composition ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_composition(cPtr, false);
    return ret;
  }

  /// <summary>
  /// A null delta reaches the native side as a zero handle through getCPtr.
  /// </summary>
  public void setDelta(ms_umod_composition delta) {
    msparserPINVOKE.ms_umod_modification_setDelta(swigCPtr, ms_umod_composition.getCPtr(delta));
  }

  public void dropDelta() {
    msparserPINVOKE.ms_umod_modification_dropDelta(swigCPtr);
  }

  public string getDeltaSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getDeltaSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfIgnores() {
    int ret = msparserPINVOKE.ms_umod_modification_getNumberOfIgnores(swigCPtr);
    return ret;
  }

  public void clearIgnores() {
    msparserPINVOKE.ms_umod_modification_clearIgnores(swigCPtr);
  }

  public void appendIgnore(ms_umod_composition ignore) {
    msparserPINVOKE.ms_umod_modification_appendIgnore(swigCPtr, ms_umod_composition.getCPtr(ignore));
  }

  /// <summary>
  /// Non-owning wrapper, or null for a null pointer, as with the other list getters.
  /// </summary>
  public ms_umod_composition getIgnore(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getIgnore(swigCPtr, idx);
    ms_umod_composition ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_composition(cPtr, false);
    return ret;
  }

  public bool updateIgnore(int idx, ms_umod_composition ignore) {
    bool ret = msparserPINVOKE.ms_umod_modification_updateIgnore(swigCPtr, idx, ms_umod_composition.getCPtr(ignore));
    return ret;
  }

  public bool deleteIgnore(int idx) {
    bool ret = msparserPINVOKE.ms_umod_modification_deleteIgnore(swigCPtr, idx);
    return ret;
  }

  public string getIgnoreSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getIgnoreSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfAltNames() {
    int ret = msparserPINVOKE.ms_umod_modification_getNumberOfAltNames(swigCPtr);
    return ret;
  }

  public void clearAltNames() {
    msparserPINVOKE.ms_umod_modification_clearAltNames(swigCPtr);
  }

  public void appendAltName(string alt_name) {
    msparserPINVOKE.ms_umod_modification_appendAltName(swigCPtr, alt_name);
  }

  /// <summary>
  /// Alternate names cross as plain strings, so unlike the other lists there is no wrapper or
  /// ownership to track.
  /// </summary>
  public string getAltName(int idx) {
    string ret = msparserPINVOKE.ms_umod_modification_getAltName(swigCPtr, idx);
    return ret;
  }

  public bool updateAltName(int idx, string alt_name) {
    bool ret = msparserPINVOKE.ms_umod_modification_updateAltName(swigCPtr, idx, alt_name);
    return ret;
  }

  public bool deleteAltName(int idx) {
    bool ret = msparserPINVOKE.ms_umod_modification_deleteAltName(swigCPtr, idx);
    return ret;
  }

  public string getAltNameSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getAltNameSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfXrefs() {
    int ret = msparserPINVOKE.ms_umod_modification_getNumberOfXrefs(swigCPtr);
    return ret;
  }

  public void clearXrefs() {
    msparserPINVOKE.ms_umod_modification_clearXrefs(swigCPtr);
  }

  public void appendXref(ms_umod_xref xref) {
    msparserPINVOKE.ms_umod_modification_appendXref(swigCPtr, ms_umod_xref.getCPtr(xref));
  }

  /// <summary>
  /// Borrowed xref wrapper, or null when the native pointer is zero.
  /// </summary>
  public ms_umod_xref getXref(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modification_getXref(swigCPtr, idx);
    ms_umod_xref ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_xref(cPtr, false);
    return ret;
  }

  public bool updateXref(int idx, ms_umod_xref xref) {
    bool ret = msparserPINVOKE.ms_umod_modification_updateXref(swigCPtr, idx, ms_umod_xref.getCPtr(xref));
    return ret;
  }

  public bool deleteXref(int idx) {
    bool ret = msparserPINVOKE.ms_umod_modification_deleteXref(swigCPtr, idx);
    return ret;
  }

  public string getXrefSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getXrefSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// MiscNotes and the text fields after it use the same have/get/set/drop/SchemaType pattern over
  /// optional values.
  /// </summary>
  public bool haveMiscNotes() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveMiscNotes(swigCPtr);
    return ret;
  }

  public string getMiscNotes() {
    string ret = msparserPINVOKE.ms_umod_modification_getMiscNotes(swigCPtr);
    return ret;
  }

  public void setMiscNotes(string value) {
    msparserPINVOKE.ms_umod_modification_setMiscNotes(swigCPtr, value);
  }

  public void dropMiscNotes() {
    msparserPINVOKE.ms_umod_modification_dropMiscNotes(swigCPtr);
  }

  public string getMiscNotesSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getMiscNotesSchemaType(swigCPtr);
    return ret;
  }

  public bool haveTitle() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveTitle(swigCPtr);
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_umod_modification_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_umod_modification_setTitle(swigCPtr, value);
  }

  public void dropTitle() {
    msparserPINVOKE.ms_umod_modification_dropTitle(swigCPtr);
  }

  public string getTitleSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getTitleSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFullName() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveFullName(swigCPtr);
    return ret;
  }

  public string getFullName() {
    string ret = msparserPINVOKE.ms_umod_modification_getFullName(swigCPtr);
    return ret;
  }

  public void setFullName(string value) {
    msparserPINVOKE.ms_umod_modification_setFullName(swigCPtr, value);
  }

  public void dropFullName() {
    msparserPINVOKE.ms_umod_modification_dropFullName(swigCPtr);
  }

  public string getFullNameSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getFullNameSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// haveApproved reports whether the optional flag is present; isApproved returns its value.
  /// </summary>
  public bool haveApproved() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveApproved(swigCPtr);
    return ret;
  }

  public bool isApproved() {
    bool ret = msparserPINVOKE.ms_umod_modification_isApproved(swigCPtr);
    return ret;
  }

  public void setApproved(bool value) {
    msparserPINVOKE.ms_umod_modification_setApproved(swigCPtr, value);
  }

  public void dropApproved() {
    msparserPINVOKE.ms_umod_modification_dropApproved(swigCPtr);
  }

  public string getApprovedSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getApprovedSchemaType(swigCPtr);
    return ret;
  }

  public bool haveUsernameOfPoster() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveUsernameOfPoster(swigCPtr);
    return ret;
  }

  public string getUsernameOfPoster() {
    string ret = msparserPINVOKE.ms_umod_modification_getUsernameOfPoster(swigCPtr);
    return ret;
  }

  public void setUsernameOfPoster(string value) {
    msparserPINVOKE.ms_umod_modification_setUsernameOfPoster(swigCPtr, value);
  }

  public void dropUsernameOfPoster() {
    msparserPINVOKE.ms_umod_modification_dropUsernameOfPoster(swigCPtr);
  }

  public string getUsernameOfPosterSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getUsernameOfPosterSchemaType(swigCPtr);
    return ret;
  }

  public bool haveGroupOfPoster() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveGroupOfPoster(swigCPtr);
    return ret;
  }

  public string getGroupOfPoster() {
    string ret = msparserPINVOKE.ms_umod_modification_getGroupOfPoster(swigCPtr);
    return ret;
  }

  public void setGroupOfPoster(string value) {
    msparserPINVOKE.ms_umod_modification_setGroupOfPoster(swigCPtr, value);
  }

  public void dropGroupOfPoster() {
    msparserPINVOKE.ms_umod_modification_dropGroupOfPoster(swigCPtr);
  }

  public string getGroupOfPosterSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getGroupOfPosterSchemaType(swigCPtr);
    return ret;
  }

  public bool haveDateTimePosted() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveDateTimePosted(swigCPtr);
    return ret;
  }

  public string getDateTimePosted() {
    string ret = msparserPINVOKE.ms_umod_modification_getDateTimePosted(swigCPtr);
    return ret;
  }

  public void setDateTimePosted(string value) {
    msparserPINVOKE.ms_umod_modification_setDateTimePosted(swigCPtr, value);
  }

  public void dropDateTimePosted() {
    msparserPINVOKE.ms_umod_modification_dropDateTimePosted(swigCPtr);
  }

  public string getDateTimePostedSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getDateTimePostedSchemaType(swigCPtr);
    return ret;
  }

  public bool haveDateTimeModified() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveDateTimeModified(swigCPtr);
    return ret;
  }

  public string getDateTimeModified() {
    string ret = msparserPINVOKE.ms_umod_modification_getDateTimeModified(swigCPtr);
    return ret;
  }

  public void setDateTimeModified(string value) {
    msparserPINVOKE.ms_umod_modification_setDateTimeModified(swigCPtr, value);
  }

  public void dropDateTimeModified() {
    msparserPINVOKE.ms_umod_modification_dropDateTimeModified(swigCPtr);
  }

  public string getDateTimeModifiedSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getDateTimeModifiedSchemaType(swigCPtr);
    return ret;
  }

  public bool haveRecordID() {
    bool ret = msparserPINVOKE.ms_umod_modification_haveRecordID(swigCPtr);
    return ret;
  }

  public string getRecordID() {
    string ret = msparserPINVOKE.ms_umod_modification_getRecordID(swigCPtr);
    return ret;
  }

  public void setRecordID(string value) {
    msparserPINVOKE.ms_umod_modification_setRecordID(swigCPtr, value);
  }

  public void dropRecordID() {
    msparserPINVOKE.ms_umod_modification_dropRecordID(swigCPtr);
  }

  public string getRecordIDSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modification_getRecordIDSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The privacy flags are plain bool getters and setters with no have, drop or SchemaType
  /// companion.
  /// </summary>
  public bool isPrivate() {
    bool ret = msparserPINVOKE.ms_umod_modification_isPrivate(swigCPtr);
    return ret;
  }

  public void setPrivate(bool b) {
    msparserPINVOKE.ms_umod_modification_setPrivate(swigCPtr, b);
  }

  /// <summary>
  /// Separate from isPrivate; each flag has its own native getter and setter.
  /// </summary>
  public bool isPrivacyEnabled() {
    bool ret = msparserPINVOKE.ms_umod_modification_isPrivacyEnabled(swigCPtr);
    return ret;
  }

  public void setPrivacyEnabled(bool b) {
    msparserPINVOKE.ms_umod_modification_setPrivacyEnabled(swigCPtr, b);
  }

}

}

/*
 * Wraps a native modification-configuration object in a managed class, and each public member
 * forwards to a msparserPINVOKE entry point with swigCPtr as the native target. The configuration
 * is kept in memory as four collections: elements, modifications, amino acids and mod bricks. Each
 * collection has the same count, clear, append, get, update and delete calls, by index or by name.
 * It is loaded and stored with read_file/save_file or read_buffer/save_buffer. Ownership of the
 * native memory is tracked by the swigCMemOwn flag inherited from ms_errors, which the
 * constructors set and swigRelease and Dispose read and clear.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Derives from ms_errors, so the base gets an upcast pointer to the same native object and manages
/// its own view of it.
/// </summary>
public class ms_umod_configfile : ms_errors {
  /// <summary>
  /// HandleRef keeps this wrapper reachable while any P/Invoke call that receives it is running. It
  /// is replaced with a zero handle once the wrapper is disposed.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// With cMemoryOwn true, Dispose deletes the native object; with false, this wrapper only views
  /// it. The base receives the pointer converted by ms_umod_configfile_SWIGUpcast, while swigCPtr
  /// keeps the unconverted one for this class's own calls.
  /// </summary>
  internal ms_umod_configfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_configfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_configfile obj) {
    // A null wrapper maps to a zero handle, so the native call receives a null pointer instead of
    // a NullReferenceException being thrown here.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Passes ownership of the native object to the caller. It throws ApplicationException if this
  /// wrapper does not own the object; otherwise it returns the handle and disposes the wrapper
  /// without deleting the object. A null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_configfile obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      // Taken before Dispose, which replaces swigCPtr with a zero handle.
      HandleRef ptr = obj.swigCPtr;
      // Cleared first so that Dispose skips delete_ms_umod_configfile and the returned pointer
      // still refers to a live object.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    // Locking on this serialises concurrent Dispose calls on the same wrapper, so the native
    // delete runs at most once.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        // A non-owning wrapper, such as one built with cMemoryOwn false, only drops its handle.
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_configfile(swigCPtr);
        }
        // Zeroing the handle makes any later Dispose skip this whole block.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs whether or not a handle was present, so the base always releases its own view.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Bit flags for getModFileList. Combine them with bitwise OR and cast to uint; for example,
  /// REGULAR | HIDDEN gives 1 + 2 = 3.
  /// </summary>
  public enum MODFILE_FLAGS {
    MODFILE_FLAGS_EMPTY = 0,
    MODFILE_FLAGS_REGULAR = 1 << 0,
    MODFILE_FLAGS_HIDDEN = 1 << 1,
    MODFILE_FLAGS_AASUBST = 1 << 2,
    /// <summary>
    /// Int32.MaxValue sets all 31 low bits, so it covers every flag above and any higher bit below
    /// the sign bit.
    /// </summary>
    MODFILE_FLAGS_ALL = Int32.MaxValue
  }

  /// <summary>
  /// Each public constructor creates a new native object and passes true, so this wrapper owns that
  /// object and deletes it on Dispose.
  /// </summary>
  public ms_umod_configfile() : this(msparserPINVOKE.new_ms_umod_configfile__SWIG_0(), true) {
  }

  /// <summary>
  /// cs goes through getCPtr, so a null cs reaches native code as a null pointer.
  /// </summary>
  public ms_umod_configfile(string fileName, string schemaFileName, ms_connection_settings cs, bool useSchema) : this(msparserPINVOKE.new_ms_umod_configfile__SWIG_1(fileName, schemaFileName, ms_connection_settings.getCPtr(cs), useSchema), true) {
  }

  public ms_umod_configfile(string fileName, string schemaFileName, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_umod_configfile__SWIG_2(fileName, schemaFileName, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_umod_configfile(string fileName, string schemaFileName) : this(msparserPINVOKE.new_ms_umod_configfile__SWIG_3(fileName, schemaFileName), true) {
  }

  /// <summary>
  /// After the native copy, a pending exception recorded by msparserPINVOKE is rethrown here as a
  /// managed exception. Only members that carry this check surface such errors.
  /// </summary>
  public ms_umod_configfile(ms_umod_configfile right) : this(msparserPINVOKE.new_ms_umod_configfile__SWIG_4(ms_umod_configfile.getCPtr(right)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overwrites this object's native state from right. Unlike the copy constructor, it does not
  /// check for a pending exception.
  /// </summary>
  public void copyFrom(ms_umod_configfile right) {
    msparserPINVOKE.ms_umod_configfile_copyFrom(swigCPtr, ms_umod_configfile.getCPtr(right));
  }

  public virtual void defaultValues() {
    msparserPINVOKE.ms_umod_configfile_defaultValues(swigCPtr);
  }

  public void updateMasses() {
    msparserPINVOKE.ms_umod_configfile_updateMasses(swigCPtr);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_umod_configfile_getFileName(swigCPtr);
    return ret;
  }

  public void setFileName(string filename) {
    msparserPINVOKE.ms_umod_configfile_setFileName(swigCPtr, filename);
  }

  public void setSchemaFileName(string name) {
    msparserPINVOKE.ms_umod_configfile_setSchemaFileName(swigCPtr, name);
  }

  public string getSchemaFileName() {
    string ret = msparserPINVOKE.ms_umod_configfile_getSchemaFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static, so it calls native code without an instance handle.
  /// </summary>
  public static string getDefaultSchemaFileName() {
    string ret = msparserPINVOKE.ms_umod_configfile_getDefaultSchemaFileName();
    return ret;
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_umod_configfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    // Rethrows any native error raised while storing cs.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The returned wrapper is built with ownership true, so disposing it deletes that native
    // settings object and leaves this configuration untouched.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_umod_configfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  public void read_file() {
    msparserPINVOKE.ms_umod_configfile_read_file(swigCPtr);
  }

  public void save_file() {
    msparserPINVOKE.ms_umod_configfile_save_file(swigCPtr);
  }

  public void applyVisibility(ms_session session) {
    msparserPINVOKE.ms_umod_configfile_applyVisibility__SWIG_0(swigCPtr, ms_session.getCPtr(session));
  }

  /// <summary>
  /// groupIds is passed as a vectori handle. Unlike the ms_session overload, this one rethrows a
  /// pending native exception.
  /// </summary>
  public void applyVisibility(vectori groupIds) {
    msparserPINVOKE.ms_umod_configfile_applyVisibility__SWIG_1(swigCPtr, vectori.getCPtr(groupIds));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_umod_configfile_read_buffer(swigCPtr, buffer);
  }

  /// <summary>
  /// The flag is forwarded unchanged; the parameterless overload leaves the choice to native code.
  /// </summary>
  public string save_buffer(bool validateAgainstSchema) {
    string ret = msparserPINVOKE.ms_umod_configfile_save_buffer__SWIG_0(swigCPtr, validateAgainstSchema);
    return ret;
  }

  public string save_buffer() {
    string ret = msparserPINVOKE.ms_umod_configfile_save_buffer__SWIG_1(swigCPtr);
    return ret;
  }

  public string validateDocument() {
    string ret = msparserPINVOKE.ms_umod_configfile_validateDocument(swigCPtr);
    return ret;
  }

  public int getNumberOfElements() {
    int ret = msparserPINVOKE.ms_umod_configfile_getNumberOfElements(swigCPtr);
    return ret;
  }

  public void clearElements() {
    msparserPINVOKE.ms_umod_configfile_clearElements(swigCPtr);
  }

  public void appendElement(ms_umod_element elem) {
    msparserPINVOKE.ms_umod_configfile_appendElement(swigCPtr, ms_umod_element.getCPtr(elem));
  }

  /// <summary>
  /// A zero pointer from native code becomes null. Otherwise the wrapper is built with ownership
  /// false, so disposing it never deletes the native element.
  /// </summary>
  public ms_umod_element getElementByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getElementByNumber(swigCPtr, idx);
    ms_umod_element ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_element(cPtr, false);
    return ret;
  }

  public ms_umod_element getElementByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getElementByName(swigCPtr, name);
    ms_umod_element ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_element(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool comes straight from native code and no exception is raised here, so callers must
  /// check it to know whether the update took effect.
  /// </summary>
  public bool updateElementByNumber(int idx, ms_umod_element element) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateElementByNumber(swigCPtr, idx, ms_umod_element.getCPtr(element));
    return ret;
  }

  public bool updateElementByName(string name, ms_umod_element element) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateElementByName(swigCPtr, name, ms_umod_element.getCPtr(element));
    return ret;
  }

  /// <summary>
  /// Like the update calls, failure is reported only through the returned bool.
  /// </summary>
  public bool deleteElementByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteElementByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteElementByName(string name) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteElementByName(swigCPtr, name);
    return ret;
  }

  /// <summary>
  /// flags is a combination of MODFILE_FLAGS values. The returned VectorString owns its native
  /// vector.
  /// </summary>
  public VectorString getModFileList(uint flags) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_umod_configfile_getModFileList__SWIG_0(swigCPtr, flags), true);
    return ret;
  }

  public VectorString getModFileList() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_umod_configfile_getModFileList__SWIG_1(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Returns whatever int native code produces, with no range check on this side.
  /// </summary>
  public int findModFileName(string modFileName) {
    int ret = msparserPINVOKE.ms_umod_configfile_findModFileName(swigCPtr, modFileName);
    return ret;
  }

  public int findModification(string modName) {
    int ret = msparserPINVOKE.ms_umod_configfile_findModification(swigCPtr, modName);
    return ret;
  }

  public int getNumberOfModifications() {
    int ret = msparserPINVOKE.ms_umod_configfile_getNumberOfModifications(swigCPtr);
    return ret;
  }

  public void clearModifications() {
    msparserPINVOKE.ms_umod_configfile_clearModifications(swigCPtr);
  }

  public void appendModification(ms_umod_modification mod) {
    msparserPINVOKE.ms_umod_configfile_appendModification(swigCPtr, ms_umod_modification.getCPtr(mod));
  }

  /// <summary>
  /// Same pattern as getElementByNumber: null for a zero pointer, otherwise a non-owning view.
  /// </summary>
  public ms_umod_modification getModificationByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getModificationByNumber(swigCPtr, idx);
    ms_umod_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_modification(cPtr, false);
    return ret;
  }

  public ms_umod_modification getModificationByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getModificationByName(swigCPtr, name);
    ms_umod_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_modification(cPtr, false);
    return ret;
  }

  public bool updateModificationByNumber(int idx, ms_umod_modification mod) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateModificationByNumber(swigCPtr, idx, ms_umod_modification.getCPtr(mod));
    return ret;
  }

  public bool updateModificationByName(string name, ms_umod_modification mod) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateModificationByName(swigCPtr, name, ms_umod_modification.getCPtr(mod));
    return ret;
  }

  public bool deleteModificationByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteModificationByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteModificationByName(string name) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteModificationByName(swigCPtr, name);
    return ret;
  }

  public int getNumberOfAminoAcids() {
    int ret = msparserPINVOKE.ms_umod_configfile_getNumberOfAminoAcids(swigCPtr);
    return ret;
  }

  public void clearAminoAcids() {
    msparserPINVOKE.ms_umod_configfile_clearAminoAcids(swigCPtr);
  }

  public void appendAminoAcid(ms_umod_aminoacid aa) {
    msparserPINVOKE.ms_umod_configfile_appendAminoAcid(swigCPtr, ms_umod_aminoacid.getCPtr(aa));
  }

  /// <summary>
  /// Null for a zero pointer; otherwise a wrapper that does not own the native amino acid.
  /// </summary>
  public ms_umod_aminoacid getAminoAcidByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getAminoAcidByNumber(swigCPtr, idx);
    ms_umod_aminoacid ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_aminoacid(cPtr, false);
    return ret;
  }

  public ms_umod_aminoacid getAminoAcidByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getAminoAcidByName(swigCPtr, name);
    ms_umod_aminoacid ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_aminoacid(cPtr, false);
    return ret;
  }

  public bool updateAminoAcidByNumber(int idx, ms_umod_aminoacid aa) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateAminoAcidByNumber(swigCPtr, idx, ms_umod_aminoacid.getCPtr(aa));
    return ret;
  }

  public bool updateAminoAcidByName(string name, ms_umod_aminoacid aa) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateAminoAcidByName(swigCPtr, name, ms_umod_aminoacid.getCPtr(aa));
    return ret;
  }

  public bool deleteAminoAcidByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteAminoAcidByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteAminoAcidByName(string name) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteAminoAcidByName(swigCPtr, name);
    return ret;
  }

  public int getNumberOfModBricks() {
    int ret = msparserPINVOKE.ms_umod_configfile_getNumberOfModBricks(swigCPtr);
    return ret;
  }

  public void clearModBricks() {
    msparserPINVOKE.ms_umod_configfile_clearModBricks(swigCPtr);
  }

  public void appendModBrick(ms_umod_modbrick brick) {
    msparserPINVOKE.ms_umod_configfile_appendModBrick(swigCPtr, ms_umod_modbrick.getCPtr(brick));
  }

  /// <summary>
  /// Null for a zero pointer; otherwise a wrapper that does not own the native mod brick.
  /// </summary>
  public ms_umod_modbrick getModBrickByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getModBrickByNumber(swigCPtr, idx);
    ms_umod_modbrick ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_modbrick(cPtr, false);
    return ret;
  }

  public ms_umod_modbrick getModBrickByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_configfile_getModBrickByName(swigCPtr, name);
    ms_umod_modbrick ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_modbrick(cPtr, false);
    return ret;
  }

  public bool updateModBrickByNumber(int idx, ms_umod_modbrick brick) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateModBrickByNumber(swigCPtr, idx, ms_umod_modbrick.getCPtr(brick));
    return ret;
  }

  public bool updateModBrickByName(string name, ms_umod_modbrick brick) {
    bool ret = msparserPINVOKE.ms_umod_configfile_updateModBrickByName(swigCPtr, name, ms_umod_modbrick.getCPtr(brick));
    return ret;
  }

  public bool deleteModBrickByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteModBrickByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteModBrickByName(string name) {
    bool ret = msparserPINVOKE.ms_umod_configfile_deleteModBrickByName(swigCPtr, name);
    return ret;
  }

  public string getMajorVersion() {
    string ret = msparserPINVOKE.ms_umod_configfile_getMajorVersion(swigCPtr);
    return ret;
  }

  public string getMinorVersion() {
    string ret = msparserPINVOKE.ms_umod_configfile_getMinorVersion(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Rethrows a native error raised while setting the version string.
  /// </summary>
  public void setMajorVersion(string version) {
    msparserPINVOKE.ms_umod_configfile_setMajorVersion(swigCPtr, version);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setMinorVersion(string version) {
    msparserPINVOKE.ms_umod_configfile_setMinorVersion(swigCPtr, version);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

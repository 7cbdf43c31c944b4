/*
 * Wraps a native modifications file object in a managed class. Each public method passes the
 * native pointer held in swigCPtr to a matching msparserPINVOKE entry point and returns its result
 * as is. The pointer is shared with the ms_errors base, which receives the upcast form in the
 * constructor, and swigCMemOwn decides whether Dispose deletes the native object. Public
 * constructors take ownership, while getMassFile and the modification lookups return non-owning
 * wrappers or null. Some calls then check SWIGPendingException and rethrow an error raised during
 * the native call as a managed exception.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_modfile : ms_errors {
  /// <summary>
  /// Native pointer of this object. HandleRef ties it to this wrapper, so the wrapper is not
  /// collected while a native call is still using the pointer. It becomes a zero handle once
  /// disposed.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// Passes the upcast pointer to ms_errors so base-class calls reach the same native object
  /// through its own type, and cMemoryOwn decides whether Dispose frees it.
  /// </summary>
  internal ms_modfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_modfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_modfile obj) {
    // A null wrapper becomes a zero handle, so methods taking an ms_modfile argument pass a null
    // pointer to the native side rather than throwing.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller. The flag is cleared before Dispose, so Dispose only
  /// zeroes the handle instead of deleting, and the pointer captured beforehand is returned. It
  /// throws if this wrapper does not own the object, and a null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_modfile obj) {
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
    lock(this) {
      // A zero handle means the object is already disposed, so repeated Dispose calls skip the
      // delete.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete, so a later pass cannot free the same native
          // object a second time.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_modfile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // The base dispose runs on every call, including when the handle was already zero.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Every public constructor passes true, so the new wrapper owns its native object and deletes it
  /// on Dispose.
  /// </summary>
  public ms_modfile() : this(msparserPINVOKE.new_ms_modfile__SWIG_0(), true) {
  }

  public ms_modfile(ms_modfile src) : this(msparserPINVOKE.new_ms_modfile__SWIG_1(ms_modfile.getCPtr(src)), true) {
    // Rethrows, as a managed exception, any error the native copy constructor left pending.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_modfile(ms_umod_configfile src, uint flags) : this(msparserPINVOKE.new_ms_modfile__SWIG_2(ms_umod_configfile.getCPtr(src), flags), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_modfile(ms_umod_configfile src) : this(msparserPINVOKE.new_ms_modfile__SWIG_3(ms_umod_configfile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_modfile(string filename, ms_masses massFile, bool fromSubstitutions, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_modfile__SWIG_4(filename, ms_masses.getCPtr(massFile), fromSubstitutions, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_modfile(string filename, ms_masses massFile, bool fromSubstitutions) : this(msparserPINVOKE.new_ms_modfile__SWIG_5(filename, ms_masses.getCPtr(massFile), fromSubstitutions), true) {
  }

  public ms_modfile(string filename, ms_masses massFile) : this(msparserPINVOKE.new_ms_modfile__SWIG_6(filename, ms_masses.getCPtr(massFile)), true) {
  }

  public void defaultValues() {
    msparserPINVOKE.ms_modfile_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_modfile right) {
    msparserPINVOKE.ms_modfile_copyFrom__SWIG_0(swigCPtr, ms_modfile.getCPtr(right));
  }

  public void copyFrom(ms_umod_configfile right, uint flags) {
    msparserPINVOKE.ms_modfile_copyFrom__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(right), flags);
  }

  public void copyFrom(ms_umod_configfile right) {
    msparserPINVOKE.ms_modfile_copyFrom__SWIG_2(swigCPtr, ms_umod_configfile.getCPtr(right));
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_modfile_setFileName(swigCPtr, name);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_modfile_getFileName(swigCPtr);
    return ret;
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_modfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The wrapper is created with ownership, so disposing it deletes the native connection
    // settings object it refers to.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_modfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  public void setMassFile(ms_masses massFile) {
    msparserPINVOKE.ms_modfile_setMassFile(swigCPtr, ms_masses.getCPtr(massFile));
  }

  public ms_masses getMassFile() {
    IntPtr cPtr = msparserPINVOKE.ms_modfile_getMassFile(swigCPtr);
    // Non-owning wrapper: disposing it never deletes the mass file. A zero pointer comes back as
    // null.
    ms_masses ret = (cPtr == IntPtr.Zero) ? null : new ms_masses(cPtr, false);
    return ret;
  }

  public bool isFromSubstitutions() {
    bool ret = msparserPINVOKE.ms_modfile_isFromSubstitutions(swigCPtr);
    return ret;
  }

  public void setFromSubstitutions(bool value) {
    msparserPINVOKE.ms_modfile_setFromSubstitutions(swigCPtr, value);
  }

  public void read_file() {
    msparserPINVOKE.ms_modfile_read_file(swigCPtr);
  }

  public void save_file() {
    msparserPINVOKE.ms_modfile_save_file(swigCPtr);
  }

  public void saveToString(out string OUTPUT) {
    // The text comes back through the out parameter, and any pending native error is rethrown
    // after OUTPUT has been assigned.
    msparserPINVOKE.ms_modfile_saveToString(swigCPtr, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void sortModifications() {
    msparserPINVOKE.ms_modfile_sortModifications(swigCPtr);
  }

  public int getNumberOfModifications() {
    int ret = msparserPINVOKE.ms_modfile_getNumberOfModifications(swigCPtr);
    return ret;
  }

  public void clearModifications() {
    msparserPINVOKE.ms_modfile_clearModifications(swigCPtr);
  }

  public void appendModification(ms_modification item) {
    msparserPINVOKE.ms_modfile_appendModification(swigCPtr, ms_modification.getCPtr(item));
  }

  public ms_modification getModificationByNumber(int numMod) {
    IntPtr cPtr = msparserPINVOKE.ms_modfile_getModificationByNumber(swigCPtr, numMod);
    // Null when the native lookup returns a zero pointer. Otherwise the wrapper does not own the
    // entry, so disposing it leaves the native modification in place.
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    return ret;
  }

  public ms_modification getModificationByName(string nameMod) {
    IntPtr cPtr = msparserPINVOKE.ms_modfile_getModificationByName(swigCPtr, nameMod);
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    return ret;
  }

  public bool updateModificationByNumber(int num, ms_modification mod) {
    bool ret = msparserPINVOKE.ms_modfile_updateModificationByNumber(swigCPtr, num, ms_modification.getCPtr(mod));
    // The native result is read first and a pending error is rethrown next, so no boolean is
    // returned when the update raised one.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updateModificationByName(string name, ms_modification mod) {
    // Same order as the update by number: the pending error check comes before the result is
    // returned.
    bool ret = msparserPINVOKE.ms_modfile_updateModificationByName(swigCPtr, name, ms_modification.getCPtr(mod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool deleteModificationByNumber(int num) {
    bool ret = msparserPINVOKE.ms_modfile_deleteModificationByNumber(swigCPtr, num);
    return ret;
  }

  public bool deleteModificationByName(string name) {
    bool ret = msparserPINVOKE.ms_modfile_deleteModificationByName(swigCPtr, name);
    return ret;
  }

}

}

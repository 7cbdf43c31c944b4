/*
 * Wraps a native ms_quant_configfile object, an ms_errors subclass, that holds a list of
 * ms_quant_method entries along with a file name, schema file name, schema directory and
 * connection settings. Content moves in and out through read_file and save_file or through
 * read_buffer and save_buffer, and validateDocument returns a string result. Methods are reached
 * by index or by name. Count, clear, append, update and delete calls forward to msparserPINVOKE
 * with the handle in swigCPtr.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_quant_configfile : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object. The base gets the upcast
  /// pointer.
  /// </summary>
  internal ms_quant_configfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_configfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_configfile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Releases ownership to the caller and throws if ownership is not held. Clearing the flag first
  /// keeps Dispose from deleting the returned pointer.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_configfile obj) {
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
  /// Deletes only once: the call is locked, the flag is cleared before the delete, and the handle
  /// is zeroed for later calls.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_configfile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_configfile() : this(msparserPINVOKE.new_ms_quant_configfile__SWIG_0(), true) {
  }

  /// <summary>
  /// Rethrows any exception the native copy recorded. A null src passes a zero pointer.
  /// </summary>
  public ms_quant_configfile(ms_quant_configfile src) : this(msparserPINVOKE.new_ms_quant_configfile__SWIG_1(ms_quant_configfile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Creates an owned native object from the two names, and a null cs is passed as a zero pointer.
  /// The two-argument constructor below uses a separate native entry point that takes no settings.
  /// </summary>
  public ms_quant_configfile(string fileName, string schemaFileName, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_quant_configfile__SWIG_2(fileName, schemaFileName, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_quant_configfile(string fileName, string schemaFileName) : this(msparserPINVOKE.new_ms_quant_configfile__SWIG_3(fileName, schemaFileName), true) {
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_configfile_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_configfile right) {
    msparserPINVOKE.ms_quant_configfile_copyFrom(swigCPtr, ms_quant_configfile.getCPtr(right));
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_quant_configfile_setFileName(swigCPtr, name);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_quant_configfile_getFileName(swigCPtr);
    return ret;
  }

  public void setSchemaFileName(string name) {
    msparserPINVOKE.ms_quant_configfile_setSchemaFileName(swigCPtr, name);
  }

  public string getSchemaFileName() {
    string ret = msparserPINVOKE.ms_quant_configfile_getSchemaFileName(swigCPtr);
    return ret;
  }

  public void setSchemaDirectory(string dir) {
    msparserPINVOKE.ms_quant_configfile_setSchemaDirectory(swigCPtr, dir);
  }

  public string getSchemaDirectory() {
    string ret = msparserPINVOKE.ms_quant_configfile_getSchemaDirectory(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This is the only setter here followed by a pending-exception check, so native failures while
  /// applying cs surface as managed exceptions.
  /// </summary>
  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_quant_configfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Unlike the list lookups, this wraps the returned pointer with ownership true, so the caller's
  /// wrapper is responsible for that native object.
  /// </summary>
  public ms_connection_settings getConnectionSettings() {
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_quant_configfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// read_file and save_file pass only the handle, so any file name they use must already be held
  /// by the native object.
  /// </summary>
  public void read_file() {
    msparserPINVOKE.ms_quant_configfile_read_file(swigCPtr);
  }

  public void save_file() {
    msparserPINVOKE.ms_quant_configfile_save_file(swigCPtr);
  }

  /// <summary>
  /// read_buffer takes a string and save_buffer returns one, and neither passes a file name.
  /// </summary>
  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_quant_configfile_read_buffer(swigCPtr, buffer);
  }

  public string save_buffer() {
    string ret = msparserPINVOKE.ms_quant_configfile_save_buffer(swigCPtr);
    return ret;
  }

  public string validateDocument() {
    string ret = msparserPINVOKE.ms_quant_configfile_validateDocument(swigCPtr);
    return ret;
  }

  public int getNumberOfMethods() {
    int ret = msparserPINVOKE.ms_quant_configfile_getNumberOfMethods(swigCPtr);
    return ret;
  }

  public void clearMethods() {
    msparserPINVOKE.ms_quant_configfile_clearMethods(swigCPtr);
  }

  public void appendMethod(ms_quant_method item) {
    msparserPINVOKE.ms_quant_configfile_appendMethod(swigCPtr, ms_quant_method.getCPtr(item));
  }

  /// <summary>
  /// Both lookups return null for a zero pointer and otherwise a wrapper built with ownership
  /// false.
  /// </summary>
  public ms_quant_method getMethodByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_configfile_getMethodByNumber(swigCPtr, idx);
    ms_quant_method ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_method(cPtr, false);
    return ret;
  }

  public ms_quant_method getMethodByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_configfile_getMethodByName(swigCPtr, name);
    ms_quant_method ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_method(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Update and delete return the native bool with no pending-exception check.
  /// </summary>
  public bool updateMethodByNumber(int idx, ms_quant_method mod) {
    bool ret = msparserPINVOKE.ms_quant_configfile_updateMethodByNumber(swigCPtr, idx, ms_quant_method.getCPtr(mod));
    return ret;
  }

  public bool updateMethodByName(string name, ms_quant_method mod) {
    bool ret = msparserPINVOKE.ms_quant_configfile_updateMethodByName(swigCPtr, name, ms_quant_method.getCPtr(mod));
    return ret;
  }

  public bool deleteMethodByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_configfile_deleteMethodByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteMethodByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_configfile_deleteMethodByName(swigCPtr, name);
    return ret;
  }

  /// <summary>
  /// Version parts come back as strings, not numbers.
  /// </summary>
  public string getMajorVersion() {
    string ret = msparserPINVOKE.ms_quant_configfile_getMajorVersion(swigCPtr);
    return ret;
  }

  public string getMinorVersion() {
    string ret = msparserPINVOKE.ms_quant_configfile_getMinorVersion(swigCPtr);
    return ret;
  }

}

}

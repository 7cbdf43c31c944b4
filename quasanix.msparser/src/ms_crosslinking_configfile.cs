/*
 * Wraps a native crosslinking configuration document. It is built empty, as a copy, or from a file
 * name and schema file name with optional connection settings and schema flag. It is loaded with
 * read_file or read_buffer and written with save_file or save_buffer. Between those steps, its
 * list of crosslinking methods can be counted, appended to, looked up by index or name, replaced
 * or deleted. Each call passes swigCPtr to the matching msparserPINVOKE entry point, and the
 * ownership flag swigCMemOwn is inherited from ms_errors.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_crosslinking_configfile : ms_errors {
  private HandleRef swigCPtr;

  internal ms_crosslinking_configfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_configfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_configfile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_crosslinking_configfile obj) {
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
  /// Frees the native document only when it is owned. It then clears the handle so a second Dispose
  /// does nothing, and lets ms_errors finish under the same lock.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_configfile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_configfile() : this(msparserPINVOKE.new_ms_crosslinking_configfile__SWIG_0(), true) {
  }

  /// <summary>
  /// The overloads differ only in which native constructor entry point they call. The shorter ones
  /// simply pass nothing for the omitted arguments.
  /// </summary>
  public ms_crosslinking_configfile(string fileName, string schemaFileName, ms_connection_settings cs, bool useSchema) : this(msparserPINVOKE.new_ms_crosslinking_configfile__SWIG_1(fileName, schemaFileName, ms_connection_settings.getCPtr(cs), useSchema), true) {
  }

  public ms_crosslinking_configfile(string fileName, string schemaFileName, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_crosslinking_configfile__SWIG_2(fileName, schemaFileName, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_crosslinking_configfile(string fileName, string schemaFileName) : this(msparserPINVOKE.new_ms_crosslinking_configfile__SWIG_3(fileName, schemaFileName), true) {
  }

  /// <summary>
  /// Copies right on the native side, then rethrows any exception the native call recorded, so a
  /// failed copy surfaces here rather than later.
  /// </summary>
  public ms_crosslinking_configfile(ms_crosslinking_configfile right) : this(msparserPINVOKE.new_ms_crosslinking_configfile__SWIG_4(ms_crosslinking_configfile.getCPtr(right)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_crosslinking_configfile right) {
    msparserPINVOKE.ms_crosslinking_configfile_copyFrom(swigCPtr, ms_crosslinking_configfile.getCPtr(right));
  }

  /// <summary>
  /// Unlike copyFrom, this method is virtual, so a derived class can override it and calls made
  /// through this type reach the override.
  /// </summary>
  public virtual void defaultValues() {
    msparserPINVOKE.ms_crosslinking_configfile_defaultValues(swigCPtr);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_getFileName(swigCPtr);
    return ret;
  }

  public void setFileName(string filename) {
    msparserPINVOKE.ms_crosslinking_configfile_setFileName(swigCPtr, filename);
  }

  public void setSchemaFileName(string name) {
    msparserPINVOKE.ms_crosslinking_configfile_setSchemaFileName(swigCPtr, name);
  }

  public string getSchemaFileName() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_getSchemaFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static, so it needs no instance and can be called before any document object exists.
  /// </summary>
  public static string getDefaultSchemaFileName() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_getDefaultSchemaFileName();
    return ret;
  }

  /// <summary>
  /// Unlike the other setters, this one checks for a pending native exception after the call and
  /// rethrows it.
  /// </summary>
  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_crosslinking_configfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The wrapper is made with ownership true, so the caller owns the returned object and its
    // Dispose deletes that native object.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_crosslinking_configfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Takes no file argument, so the name must come from the object itself, set by a constructor or
  /// by setFileName.
  /// </summary>
  public void read_file() {
    msparserPINVOKE.ms_crosslinking_configfile_read_file(swigCPtr);
  }

  public void save_file() {
    msparserPINVOKE.ms_crosslinking_configfile_save_file(swigCPtr);
  }

  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_crosslinking_configfile_read_buffer(swigCPtr, buffer);
  }

  /// <summary>
  /// The parameterless save_buffer calls its own native entry point rather than calling this
  /// overload with a fixed flag.
  /// </summary>
  public string save_buffer(bool validateAgainstSchema) {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_save_buffer__SWIG_0(swigCPtr, validateAgainstSchema);
    return ret;
  }

  public string save_buffer() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_save_buffer__SWIG_1(swigCPtr);
    return ret;
  }

  public string validateDocument() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_validateDocument(swigCPtr);
    return ret;
  }

  public string getMajorVersion() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_getMajorVersion(swigCPtr);
    return ret;
  }

  public string getMinorVersion() {
    string ret = msparserPINVOKE.ms_crosslinking_configfile_getMinorVersion(swigCPtr);
    return ret;
  }

  public int getNumberOfMethods() {
    int ret = msparserPINVOKE.ms_crosslinking_configfile_getNumberOfMethods(swigCPtr);
    return ret;
  }

  public void clearMethods() {
    msparserPINVOKE.ms_crosslinking_configfile_clearMethods(swigCPtr);
  }

  public void appendMethod(ms_crosslinking_method elem) {
    msparserPINVOKE.ms_crosslinking_configfile_appendMethod(swigCPtr, ms_crosslinking_method.getCPtr(elem));
  }

  public ms_crosslinking_method getMethodByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_configfile_getMethodByNumber(swigCPtr, idx);
    // A zero pointer from the native lookup becomes null. Otherwise the wrapper is not marked as
    // owner of the method the document holds.
    ms_crosslinking_method ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_method(cPtr, false);
    return ret;
  }

  public ms_crosslinking_method getMethodByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_configfile_getMethodByName(swigCPtr, name);
    ms_crosslinking_method ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_method(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool result comes straight from the native call, for updates and deletes by index or by
  /// name alike.
  /// </summary>
  public bool updateMethodByNumber(int idx, ms_crosslinking_method method) {
    bool ret = msparserPINVOKE.ms_crosslinking_configfile_updateMethodByNumber(swigCPtr, idx, ms_crosslinking_method.getCPtr(method));
    return ret;
  }

  public bool updateMethodByName(string name, ms_crosslinking_method method) {
    bool ret = msparserPINVOKE.ms_crosslinking_configfile_updateMethodByName(swigCPtr, name, ms_crosslinking_method.getCPtr(method));
    return ret;
  }

  public bool deleteMethodByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_configfile_deleteMethodByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteMethodByName(string name) {
    bool ret = msparserPINVOKE.ms_crosslinking_configfile_deleteMethodByName(swigCPtr, name);
    return ret;
  }

}

}

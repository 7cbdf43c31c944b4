/*
 * Wraps a native taxonomy file that holds a list of ms_taxonomychoice entries. A file name, and
 * optionally connection settings, are given at construction or through the setters. read_file,
 * read_buffer and save_file then move entries between that source and the native list. Entries can
 * be counted, cleared, appended and looked up by index or by name. Lookups return wrappers that
 * borrow the entry from the native list instead of owning it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxonomyfile : ms_errors {
  private HandleRef swigCPtr;

  internal ms_taxonomyfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_taxonomyfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_taxonomyfile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_taxonomyfile obj) {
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
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_taxonomyfile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_taxonomyfile() : this(msparserPINVOKE.new_ms_taxonomyfile__SWIG_0(), true) {
  }

  public ms_taxonomyfile(ms_taxonomyfile src) : this(msparserPINVOKE.new_ms_taxonomyfile__SWIG_1(ms_taxonomyfile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Stores the file name and connection settings in the new native object, while the one-argument
  /// form passes only the name.
  /// </summary>
  public ms_taxonomyfile(string filename, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_taxonomyfile__SWIG_2(filename, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_taxonomyfile(string filename) : this(msparserPINVOKE.new_ms_taxonomyfile__SWIG_3(filename), true) {
  }

  public void defaultValues() {
    msparserPINVOKE.ms_taxonomyfile_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_taxonomyfile right) {
    msparserPINVOKE.ms_taxonomyfile_copyFrom(swigCPtr, ms_taxonomyfile.getCPtr(right));
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_taxonomyfile_setFileName(swigCPtr, name);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_taxonomyfile_getFileName(swigCPtr);
    return ret;
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_taxonomyfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    // A native error raised while applying the settings surfaces here as a managed exception.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The settings wrapper is created with ownership true, unlike the borrowed entry wrappers
    // returned by the lookups below.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_taxonomyfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  public void read_file() {
    msparserPINVOKE.ms_taxonomyfile_read_file(swigCPtr);
  }

  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_taxonomyfile_read_buffer(swigCPtr, buffer);
  }

  public void save_file() {
    msparserPINVOKE.ms_taxonomyfile_save_file(swigCPtr);
  }

  public int getNumberOfEntries() {
    int ret = msparserPINVOKE.ms_taxonomyfile_getNumberOfEntries(swigCPtr);
    return ret;
  }

  public void clearEntries() {
    msparserPINVOKE.ms_taxonomyfile_clearEntries(swigCPtr);
  }

  public void appendEntry(ms_taxonomychoice item) {
    // Passes the native pointer of item, and a null item becomes a zero handle.
    msparserPINVOKE.ms_taxonomyfile_appendEntry(swigCPtr, ms_taxonomychoice.getCPtr(item));
  }

  public ms_taxonomychoice getEntryByNumber(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyfile_getEntryByNumber(swigCPtr, index);
    // Ownership false: the wrapper refers to an entry held by the native list. A zero pointer from
    // native code yields null.
    ms_taxonomychoice ret = (cPtr == IntPtr.Zero) ? null : new ms_taxonomychoice(cPtr, false);
    return ret;
  }

  public ms_taxonomychoice getEntryByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyfile_getEntryByName(swigCPtr, name);
    // The same borrowing rule applies when looking up by name, and null means native code returned
    // no entry for that name.
    ms_taxonomychoice ret = (cPtr == IntPtr.Zero) ? null : new ms_taxonomychoice(cPtr, false);
    return ret;
  }

}

}

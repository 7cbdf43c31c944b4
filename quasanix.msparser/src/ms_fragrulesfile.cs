/*
 * Wraps a native list of instrument fragmentation-rule entries that can be loaded from a file or a
 * string buffer, edited by index or by name, and saved back. Each method passes its handle to a
 * matching msparserPINVOKE entry point. Some methods then rethrow, in managed code, a native
 * exception left pending; the others return the native result unchecked. Whether Dispose deletes
 * the native object depends on the swigCMemOwn flag inherited from ms_errors.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_fragrulesfile : ms_errors {
  /// <summary>
  /// Handle to the native object as this derived type. The base class gets its own upcast pointer
  /// from the constructor, and Dispose zeroes this handle once it is released.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// With cMemoryOwn true, this wrapper deletes the native object on Dispose; with false, the
  /// object is left for its owner to delete.
  /// </summary>
  internal ms_fragrulesfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_fragrulesfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null maps to a zero handle, so a null argument reaches native code as a null pointer instead
  /// of throwing here.
  /// </summary>
  internal static HandleRef getCPtr(ms_fragrulesfile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. It throws if this wrapper does not own the
  /// object, clears the flag so Dispose skips the delete, then disposes the wrapper. The handle is
  /// read before Dispose because Dispose replaces swigCPtr with a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_fragrulesfile obj) {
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
    // The zero-handle check makes a repeated Dispose do nothing. Clearing swigCMemOwn before the
    // delete keeps the native object from being deleted twice. The base Dispose runs inside the
    // same lock.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fragrulesfile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_fragrulesfile() : this(msparserPINVOKE.new_ms_fragrulesfile__SWIG_0(), true) {
  }

  public ms_fragrulesfile(string filename, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_fragrulesfile__SWIG_1(filename, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_fragrulesfile(string filename) : this(msparserPINVOKE.new_ms_fragrulesfile__SWIG_2(filename), true) {
  }

  /// <summary>
  /// A failure recorded during the native copy is thrown only after the wrapper has been built
  /// around the returned pointer.
  /// </summary>
  public ms_fragrulesfile(ms_fragrulesfile src) : this(msparserPINVOKE.new_ms_fragrulesfile__SWIG_3(ms_fragrulesfile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_fragrulesfile_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_fragrulesfile right) {
    msparserPINVOKE.ms_fragrulesfile_copyFrom(swigCPtr, ms_fragrulesfile.getCPtr(right));
  }

  public void setFileName(string filename) {
    msparserPINVOKE.ms_fragrulesfile_setFileName(swigCPtr, filename);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_fragrulesfile_getFileName(swigCPtr);
    return ret;
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_fragrulesfile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    // Rethrows any exception the native call left pending. Methods without this check, such as
    // setFileName, never rethrow a native failure.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The returned wrapper is marked as owner, so disposing it deletes the native object this call
    // handed back.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_fragrulesfile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Passes only the handle, so what gets read depends on state already on the native object, such
  /// as the name given to setFileName or to a constructor.
  /// </summary>
  public void read_file() {
    msparserPINVOKE.ms_fragrulesfile_read_file(swigCPtr);
  }

  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_fragrulesfile_read_buffer(swigCPtr, buffer);
  }

  public void save_file() {
    msparserPINVOKE.ms_fragrulesfile_save_file(swigCPtr);
  }

  public int getNumberOfInstruments() {
    int ret = msparserPINVOKE.ms_fragrulesfile_getNumberOfInstruments(swigCPtr);
    return ret;
  }

  public void clearInstruments() {
    msparserPINVOKE.ms_fragrulesfile_clearInstruments(swigCPtr);
  }

  public void appendInstrument(ms_fragmentationrules item) {
    msparserPINVOKE.ms_fragrulesfile_appendInstrument(swigCPtr, ms_fragmentationrules.getCPtr(item));
  }

  public string getInstrumentName(int instrumentNum) {
    string ret = msparserPINVOKE.ms_fragrulesfile_getInstrumentName(swigCPtr, instrumentNum);
    return ret;
  }

  /// <summary>
  /// A zero pointer from native becomes null. Otherwise the wrapper is created as non-owning, so
  /// disposing it frees nothing.
  /// </summary>
  public ms_fragmentationrules getInstrumentByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_fragrulesfile_getInstrumentByName(swigCPtr, name);
    ms_fragmentationrules ret = (cPtr == IntPtr.Zero) ? null : new ms_fragmentationrules(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Uses the same zero-pointer-to-null and non-owning rules as getInstrumentByName. The index goes
  /// to native code with no managed range check.
  /// </summary>
  public ms_fragmentationrules getInstrumentByNumber(int instrumentNum) {
    IntPtr cPtr = msparserPINVOKE.ms_fragrulesfile_getInstrumentByNumber(swigCPtr, instrumentNum);
    ms_fragmentationrules ret = (cPtr == IntPtr.Zero) ? null : new ms_fragmentationrules(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool comes straight from native, but a pending native exception is thrown before it can be
  /// returned.
  /// </summary>
  public bool updateInstrumentByNumber(int num, ms_fragmentationrules item) {
    bool ret = msparserPINVOKE.ms_fragrulesfile_updateInstrumentByNumber(swigCPtr, num, ms_fragmentationrules.getCPtr(item));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updateInstrumentByName(string name, ms_fragmentationrules item) {
    bool ret = msparserPINVOKE.ms_fragrulesfile_updateInstrumentByName(swigCPtr, name, ms_fragmentationrules.getCPtr(item));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Unlike the update methods, the two delete methods do not check for a pending native exception.
  /// </summary>
  public bool deleteInstrumentByNumber(int num) {
    bool ret = msparserPINVOKE.ms_fragrulesfile_deleteInstrumentByNumber(swigCPtr, num);
    return ret;
  }

  public bool deleteInstrumentByName(string name) {
    bool ret = msparserPINVOKE.ms_fragrulesfile_deleteInstrumentByName(swigCPtr, name);
    return ret;
  }

}

}

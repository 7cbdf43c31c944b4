/*
 * Wraps a native enzyme file, a list of ms_enzyme entries. The list can be loaded from a file
 * name, optionally with connection settings, or from a string buffer, edited by index or name, and
 * saved. Enzymes returned by the getters are non-owning wrappers, while appended or updated
 * enzymes are passed by handle. The copy constructor and the update methods rethrow native errors
 * through the pending-exception check; the other calls shown do not check it.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_enzymefile : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// The pointer is upcast for the ms_errors base, while this class keeps the original pointer for
  /// enzyme-file calls.
  /// </summary>
  internal ms_enzymefile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_enzymefile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_enzymefile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_enzymefile obj) {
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
  /// Deletes through the enzyme file's native destructor after clearing the inherited ownership
  /// flag, so base.Dispose does not see the memory as still owned.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_enzymefile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_enzymefile() : this(msparserPINVOKE.new_ms_enzymefile__SWIG_0(), true) {
  }

  public ms_enzymefile(ms_enzymefile src) : this(msparserPINVOKE.new_ms_enzymefile__SWIG_1(ms_enzymefile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds the object for filename with the given connection settings; a null cs is passed as a
  /// zero handle.
  /// </summary>
  public ms_enzymefile(string filename, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_enzymefile__SWIG_2(filename, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_enzymefile(string filename) : this(msparserPINVOKE.new_ms_enzymefile__SWIG_3(filename), true) {
  }

  public void defaultValues() {
    msparserPINVOKE.ms_enzymefile_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_enzymefile right) {
    msparserPINVOKE.ms_enzymefile_copyFrom(swigCPtr, ms_enzymefile.getCPtr(right));
  }

  public void setFileName(string filename) {
    msparserPINVOKE.ms_enzymefile_setFileName(swigCPtr, filename);
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_enzymefile_getFileName(swigCPtr);
    return ret;
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_enzymefile_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_connection_settings getConnectionSettings() {
    // The returned wrapper is marked as owning its native object, so disposing it deletes that
    // native object.
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_enzymefile_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  public void read_file() {
    msparserPINVOKE.ms_enzymefile_read_file(swigCPtr);
  }

  public void read_buffer(string buffer) {
    msparserPINVOKE.ms_enzymefile_read_buffer(swigCPtr, buffer);
  }

  public void save_file() {
    msparserPINVOKE.ms_enzymefile_save_file(swigCPtr);
  }

  public int getNumberOfEnzymes() {
    int ret = msparserPINVOKE.ms_enzymefile_getNumberOfEnzymes(swigCPtr);
    return ret;
  }

  public void clearEnzymes() {
    msparserPINVOKE.ms_enzymefile_clearEnzymes(swigCPtr);
  }

  public void appendEnzyme(ms_enzyme item) {
    msparserPINVOKE.ms_enzymefile_appendEnzyme(swigCPtr, ms_enzyme.getCPtr(item));
  }

  public ms_enzyme getEnzymeByNumber(int num) {
    IntPtr cPtr = msparserPINVOKE.ms_enzymefile_getEnzymeByNumber(swigCPtr, num);
    // A zero pointer becomes null. Otherwise the wrapper does not own the enzyme, so disposing it
    // leaves the native enzyme in place.
    ms_enzyme ret = (cPtr == IntPtr.Zero) ? null : new ms_enzyme(cPtr, false);
    return ret;
  }

  public ms_enzyme getEnzymeByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_enzymefile_getEnzymeByName(swigCPtr, name);
    ms_enzyme ret = (cPtr == IntPtr.Zero) ? null : new ms_enzyme(cPtr, false);
    return ret;
  }

  public bool isNoneFound() {
    bool ret = msparserPINVOKE.ms_enzymefile_isNoneFound(swigCPtr);
    return ret;
  }

  public bool updateEnzymeByNumber(int num, ms_enzyme enzyme) {
    bool ret = msparserPINVOKE.ms_enzymefile_updateEnzymeByNumber(swigCPtr, num, ms_enzyme.getCPtr(enzyme));
    // Errors raised by the native update are rethrown here as a managed exception before the
    // result is returned.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updateEnzymeByName(string name, ms_enzyme enzyme) {
    bool ret = msparserPINVOKE.ms_enzymefile_updateEnzymeByName(swigCPtr, name, ms_enzyme.getCPtr(enzyme));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool deleteEnzymeByNumber(int num) {
    bool ret = msparserPINVOKE.ms_enzymefile_deleteEnzymeByNumber(swigCPtr, num);
    return ret;
  }

  public bool deleteEnzymeByName(string name) {
    bool ret = msparserPINVOKE.ms_enzymefile_deleteEnzymeByName(swigCPtr, name);
    return ret;
  }
}
}

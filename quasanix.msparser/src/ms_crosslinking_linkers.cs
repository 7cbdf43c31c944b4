/*
 * Wraps a native collection of crosslinking linkers, with ownership and disposal handled exactly
 * as in ms_crosslinking_linker. Callers reach the list by index through count, clear, append, get,
 * update and delete calls that forward to msparserPINVOKE. Linkers read from the list are
 * non-owning ms_crosslinking_linker wrappers, so disposing them leaves the collection intact.
 * Schema type and shallow or deep validation come from the ms_xml_IValidatable overrides.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_linkers : ms_xml_IValidatable {
  /// <summary>
  /// Keeps the derived native pointer, while the base class gets the upcast one through the
  /// constructor.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_crosslinking_linkers(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_linkers_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_linkers obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// The pointer is captured before Dispose zeroes it, and ownership is cleared first so Dispose
  /// does not delete the object being handed over.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_linkers obj) {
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
    // Ownership is cleared and the handle zeroed before base.Dispose, so a second call finds a
    // zero handle and deletes nothing.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_linkers(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_linkers() : this(msparserPINVOKE.new_ms_crosslinking_linkers__SWIG_0(), true) {
  }

  public ms_crosslinking_linkers(ms_crosslinking_linkers src) : this(msparserPINVOKE.new_ms_crosslinking_linkers__SWIG_1(ms_crosslinking_linkers.getCPtr(src)), true) {
    // Only the constructors check for a pending native exception. The other calls in this class
    // return whatever the native side produced.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_linkers_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_linkers right) {
    msparserPINVOKE.ms_crosslinking_linkers_copyFrom(swigCPtr, ms_crosslinking_linkers.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linkers_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_linkers_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_linkers_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfLinkers() {
    int ret = msparserPINVOKE.ms_crosslinking_linkers_getNumberOfLinkers(swigCPtr);
    return ret;
  }

  public void clearLinkers() {
    msparserPINVOKE.ms_crosslinking_linkers_clearLinkers(swigCPtr);
  }

  /// <summary>
  /// A null linker is passed as a zero pointer through getCPtr.
  /// </summary>
  public void appendLinker(ms_crosslinking_linker item) {
    msparserPINVOKE.ms_crosslinking_linkers_appendLinker(swigCPtr, ms_crosslinking_linker.getCPtr(item));
  }

  public ms_crosslinking_linker getLinkerByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_crosslinking_linkers_getLinkerByNumber(swigCPtr, idx);
    // Ownership false ties this wrapper's Dispose to handle cleanup only. Disposing a linker read
    // from the list never deletes it from native memory.
    ms_crosslinking_linker ret = (cPtr == IntPtr.Zero) ? null : new ms_crosslinking_linker(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Returns the native bool as is, with the replacement passed by handle.
  /// </summary>
  public bool updateLinkerByNumber(int idx, ms_crosslinking_linker linker) {
    bool ret = msparserPINVOKE.ms_crosslinking_linkers_updateLinkerByNumber(swigCPtr, idx, ms_crosslinking_linker.getCPtr(linker));
    return ret;
  }

  public bool deleteLinkerByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_crosslinking_linkers_deleteLinkerByNumber(swigCPtr, idx);
    return ret;
  }

  public string getLinkerSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_linkers_getLinkerSchemaType(swigCPtr);
    return ret;
  }

}

}

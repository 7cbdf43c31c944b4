/*
 * Wraps a single native monolink entry, the kind of item stored in the monolink list of
 * ms_crosslinking_linker. It carries one string value with get, set and schema-type calls and no
 * have or drop pair. Ownership, release, disposal and validation follow the same pattern as the
 * other crosslinking wrappers. Every call forwards the stored handle to msparserPINVOKE.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_crosslinking_monolink : ms_xml_IValidatable {
  /// <summary>
  /// Derived native pointer. The base class holds the upcast one.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// A monolink read from a linker arrives here with cMemoryOwn false, so its Dispose leaves the
  /// native item to the list.
  /// </summary>
  internal ms_crosslinking_monolink(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_monolink_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_monolink obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Clearing the flag before Dispose hands the pointer over without deleting it. The handle is
  /// saved first because Dispose zeroes it.
  /// </summary>
  internal static HandleRef swigRelease(ms_crosslinking_monolink obj) {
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
    // The delete runs only for owning wrappers with a non-zero handle, and the handle is zeroed so
    // repeat calls do nothing natively.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_monolink(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_monolink() : this(msparserPINVOKE.new_ms_crosslinking_monolink__SWIG_0(), true) {
  }

  public ms_crosslinking_monolink(ms_crosslinking_monolink src) : this(msparserPINVOKE.new_ms_crosslinking_monolink__SWIG_1(ms_crosslinking_monolink.getCPtr(src)), true) {
    // A native error pending after the copy is rethrown once the wrapper has taken ownership of
    // the new pointer.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_monolink_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_monolink right) {
    // A null source is sent as a zero pointer.
    msparserPINVOKE.ms_crosslinking_monolink_copyFrom(swigCPtr, ms_crosslinking_monolink.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_monolink_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_monolink_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_monolink_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Returns the native string directly. Unlike the other wrappers, it has no presence check to
  /// call first.
  /// </summary>
  public string getValue() {
    string ret = msparserPINVOKE.ms_crosslinking_monolink_getValue(swigCPtr);
    return ret;
  }

  public void setValue(string value) {
    msparserPINVOKE.ms_crosslinking_monolink_setValue(swigCPtr, value);
  }

  public string getValueSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_monolink_getValueSchemaType(swigCPtr);
    return ret;
  }

}

}

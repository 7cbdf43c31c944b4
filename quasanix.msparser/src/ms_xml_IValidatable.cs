/*
 * Base wrapper for native objects that report a schema type and validate against an ms_xml_schema,
 * forwarding each virtual call to msparserPINVOKE. It holds the finalizer, the public Dispose and
 * the protected swigCMemOwn flag that derived wrappers such as ms_crosslinking_accession share.
 * Its only constructor is internal, so instances come from derived classes or internal code.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;

public class ms_xml_IValidatable : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_xml_IValidatable(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_xml_IValidatable obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_xml_IValidatable obj) {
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
  /// Dispose(false) is virtual, so a derived wrapper's cleanup runs first and then calls back into
  /// this class.
  /// </summary>
  ~ms_xml_IValidatable() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Derived overrides clear swigCMemOwn before calling this, so here it normally only zeroes the
  /// base handle.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_xml_IValidatable(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Virtual, so each derived wrapper can send the call to its own native entry point.
  /// </summary>
  public virtual string getSchemaType() {
    string ret = msparserPINVOKE.ms_xml_IValidatable_getSchemaType(swigCPtr);
    return ret;
  }

  public virtual string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_IValidatable_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public virtual string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_IValidatable_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

}

}

/*
 * Wraps a native ms_quant_composition object, an ms_xml_IValidatable subclass, whose only data
 * here is an index-based list of ms_quant_element entries kept on the native side. Each call
 * forwards to msparserPINVOKE with the handle in swigCPtr, and the list has count, clear, append,
 * get, update and delete operations.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_quant_composition : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer, and cMemoryOwn decides whether this wrapper deletes the
  /// native object in Dispose.
  /// </summary>
  internal ms_quant_composition(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_composition_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_composition obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if ownership is not held. Otherwise it clears ownership before Dispose, so the returned
  /// pointer stays live for the caller.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_composition obj) {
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
  /// The lock, the flag cleared before the delete and the zeroed handle together limit deletion to
  /// a single call.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_composition(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_composition() : this(msparserPINVOKE.new_ms_quant_composition__SWIG_0(), true) {
  }

  /// <summary>
  /// Any exception recorded by the native copy is rethrown here. A null src passes a zero pointer.
  /// </summary>
  public ms_quant_composition(ms_quant_composition src) : this(msparserPINVOKE.new_ms_quant_composition__SWIG_1(ms_quant_composition.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_composition_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_composition right) {
    msparserPINVOKE.ms_quant_composition_copyFrom(swigCPtr, ms_quant_composition.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_composition_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_composition_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_composition_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfElements() {
    int ret = msparserPINVOKE.ms_quant_composition_getNumberOfElements(swigCPtr);
    return ret;
  }

  public void clearElements() {
    msparserPINVOKE.ms_quant_composition_clearElements(swigCPtr);
  }

  public void appendElement(ms_quant_element element) {
    msparserPINVOKE.ms_quant_composition_appendElement(swigCPtr, ms_quant_element.getCPtr(element));
  }

  /// <summary>
  /// Returns null when the native side yields a zero pointer, otherwise a wrapper built with
  /// ownership false.
  /// </summary>
  public ms_quant_element getElement(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_composition_getElement(swigCPtr, idx);
    ms_quant_element ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_element(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Update and delete return the native bool, and no pending-exception check follows them.
  /// </summary>
  public bool updateElement(int idx, ms_quant_element element) {
    bool ret = msparserPINVOKE.ms_quant_composition_updateElement(swigCPtr, idx, ms_quant_element.getCPtr(element));
    return ret;
  }

  public bool deleteElement(int idx) {
    bool ret = msparserPINVOKE.ms_quant_composition_deleteElement(swigCPtr, idx);
    return ret;
  }

  public string getElementSchemaType() {
    string ret = msparserPINVOKE.ms_quant_composition_getElementSchemaType(swigCPtr);
    return ret;
  }

}

}

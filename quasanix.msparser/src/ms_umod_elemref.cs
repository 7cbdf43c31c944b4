/*
 * Wraps a native object with an optional Symbol string and an optional integer Number. Each has
 * have, get, set and drop calls and a schema-type query. An instance can be built or overwritten
 * from another ms_umod_elemref or from an ms_quant_element, and it validates through
 * ms_xml_IValidatable overrides.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_elemref : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object. The base receives the pointer
  /// converted by ms_umod_elemref_SWIGUpcast.
  /// </summary>
  internal ms_umod_elemref(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_elemref_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_elemref obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership to the caller. It throws when the wrapper does not own the native object, and
  /// clears the flag before Dispose so the returned handle stays valid.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_elemref obj) {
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
  /// Deletes only when owned, then zeroes the handle so a second call skips the native delete.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_elemref(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_umod_elemref() : this(msparserPINVOKE.new_ms_umod_elemref__SWIG_0(), true) {
  }

  public ms_umod_elemref(ms_umod_elemref src) : this(msparserPINVOKE.new_ms_umod_elemref__SWIG_1(ms_umod_elemref.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds the native object from an ms_quant_element and rethrows any native error recorded
  /// during that conversion.
  /// </summary>
  public ms_umod_elemref(ms_quant_element src) : this(msparserPINVOKE.new_ms_umod_elemref__SWIG_2(ms_quant_element.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_umod_elemref_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_umod_elemref right) {
    msparserPINVOKE.ms_umod_elemref_copyFrom__SWIG_0(swigCPtr, ms_umod_elemref.getCPtr(right));
  }

  /// <summary>
  /// Neither copyFrom overload checks for a pending native exception, unlike the constructors.
  /// </summary>
  public void copyFrom(ms_quant_element right) {
    msparserPINVOKE.ms_umod_elemref_copyFrom__SWIG_1(swigCPtr, ms_quant_element.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_elemref_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_elemref_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_elemref_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveSymbol() {
    bool ret = msparserPINVOKE.ms_umod_elemref_haveSymbol(swigCPtr);
    return ret;
  }

  public string getSymbol() {
    string ret = msparserPINVOKE.ms_umod_elemref_getSymbol(swigCPtr);
    return ret;
  }

  public void setSymbol(string value) {
    msparserPINVOKE.ms_umod_elemref_setSymbol(swigCPtr, value);
  }

  public void dropSymbol() {
    msparserPINVOKE.ms_umod_elemref_dropSymbol(swigCPtr);
  }

  public string getSymbolSchemaType() {
    string ret = msparserPINVOKE.ms_umod_elemref_getSymbolSchemaType(swigCPtr);
    return ret;
  }

  public bool haveNumber() {
    bool ret = msparserPINVOKE.ms_umod_elemref_haveNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// getNumber returns a plain int with no marker for absence, so check haveNumber first.
  /// </summary>
  public int getNumber() {
    int ret = msparserPINVOKE.ms_umod_elemref_getNumber(swigCPtr);
    return ret;
  }

  public void setNumber(int value) {
    msparserPINVOKE.ms_umod_elemref_setNumber(swigCPtr, value);
  }

  public void dropNumber() {
    msparserPINVOKE.ms_umod_elemref_dropNumber(swigCPtr);
  }

  public string getNumberSchemaType() {
    string ret = msparserPINVOKE.ms_umod_elemref_getNumberSchemaType(swigCPtr);
    return ret;
  }

}

}

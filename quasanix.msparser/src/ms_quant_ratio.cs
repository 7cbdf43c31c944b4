/*
 * Wraps a native ratio definition made of two ordered lists, numerators and denominators, plus an
 * optional name. Every call is forwarded through msparserPINVOKE using swigCPtr. Both lists hold
 * ms_quant_numerator objects, which can be appended, read, replaced or removed either by position
 * or by name. Items returned from the lists are wrapped without ownership. The ratio itself
 * follows the same owning and non-owning Dispose and swigRelease rules as the other wrappers here,
 * but its base is ms_xml_IValidatable.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_quant_ratio : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the native upcast pointer, while this class stores cPtr as given. The
  /// ownership flag lives in the base.
  /// </summary>
  internal ms_quant_ratio(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_ratio_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_ratio obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns the live pointer after clearing ownership and disposing the wrapper, so the native
  /// object survives. Throws when this wrapper never owned it; a null argument gives a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_ratio obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Clears the flag before the native delete, so a second call finds nothing to delete. The handle
  /// is zeroed even for a non-owning wrapper, and base.Dispose runs last inside the same lock.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_ratio(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_ratio() : this(msparserPINVOKE.new_ms_quant_ratio__SWIG_0(), true) {
  }

  /// <summary>
  /// A native copy of src becomes a new owned object. A pending native error is thrown before the
  /// constructor returns.
  /// </summary>
  public ms_quant_ratio(ms_quant_ratio src) : this(msparserPINVOKE.new_ms_quant_ratio__SWIG_1(ms_quant_ratio.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_ratio_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_ratio right) {
    msparserPINVOKE.ms_quant_ratio_copyFrom(swigCPtr, ms_quant_ratio.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_ratio_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_ratio_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_ratio_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Count of numerators as reported by native code. The ByNumber calls below pass idx straight
  /// through, so the valid range is whatever native code accepts.
  /// </summary>
  public int getNumberOfNumerators() {
    int ret = msparserPINVOKE.ms_quant_ratio_getNumberOfNumerators(swigCPtr);
    return ret;
  }

  public void clearNumerators() {
    msparserPINVOKE.ms_quant_ratio_clearNumerators(swigCPtr);
  }

  /// <summary>
  /// The numerator is passed by handle only. This wrapper leaves the argument's ownership flag
  /// untouched, so the caller's wrapper keeps its own Dispose behaviour.
  /// </summary>
  public void appendNumerator(ms_quant_numerator numerator) {
    msparserPINVOKE.ms_quant_ratio_appendNumerator(swigCPtr, ms_quant_numerator.getCPtr(numerator));
  }

  /// <summary>
  /// A zero pointer from native code becomes null. Any other pointer is wrapped with cMemoryOwn
  /// false, so disposing the returned wrapper does not delete the native item.
  /// </summary>
  public ms_quant_numerator getNumeratorByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_ratio_getNumeratorByNumber(swigCPtr, idx);
    ms_quant_numerator ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_numerator(cPtr, false);
    return ret;
  }

  public ms_quant_numerator getNumeratorByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_ratio_getNumeratorByName(swigCPtr, name);
    ms_quant_numerator ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_numerator(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Update and delete return the native result flag directly. Nothing is cached on the managed
  /// side, so a false result needs no managed cleanup.
  /// </summary>
  public bool updateNumeratorByNumber(int idx, ms_quant_numerator numerator) {
    bool ret = msparserPINVOKE.ms_quant_ratio_updateNumeratorByNumber(swigCPtr, idx, ms_quant_numerator.getCPtr(numerator));
    return ret;
  }

  public bool updateNumeratorByName(string name, ms_quant_numerator numerator) {
    bool ret = msparserPINVOKE.ms_quant_ratio_updateNumeratorByName(swigCPtr, name, ms_quant_numerator.getCPtr(numerator));
    return ret;
  }

  public bool deleteNumeratorByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_ratio_deleteNumeratorByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteNumeratorByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_ratio_deleteNumeratorByName(swigCPtr, name);
    return ret;
  }

  public string getNumeratorSchemaType() {
    string ret = msparserPINVOKE.ms_quant_ratio_getNumeratorSchemaType(swigCPtr);
    return ret;
  }

  public int getNumberOfDenominators() {
    int ret = msparserPINVOKE.ms_quant_ratio_getNumberOfDenominators(swigCPtr);
    return ret;
  }

  public void clearDenominators() {
    msparserPINVOKE.ms_quant_ratio_clearDenominators(swigCPtr);
  }

  /// <summary>
  /// Denominators use the same ms_quant_numerator type as numerators, so an object of that type can
  /// be appended to either list.
  /// </summary>
  public void appendDenominator(ms_quant_numerator denominator) {
    msparserPINVOKE.ms_quant_ratio_appendDenominator(swigCPtr, ms_quant_numerator.getCPtr(denominator));
  }

  /// <summary>
  /// Same null-or-non-owning wrapping as the numerator lookups.
  /// </summary>
  public ms_quant_numerator getDenominatorByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_ratio_getDenominatorByNumber(swigCPtr, idx);
    ms_quant_numerator ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_numerator(cPtr, false);
    return ret;
  }

  public ms_quant_numerator getDenominatorByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_ratio_getDenominatorByName(swigCPtr, name);
    ms_quant_numerator ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_numerator(cPtr, false);
    return ret;
  }

  public bool updateDenominatorByNumber(int idx, ms_quant_numerator denominator) {
    bool ret = msparserPINVOKE.ms_quant_ratio_updateDenominatorByNumber(swigCPtr, idx, ms_quant_numerator.getCPtr(denominator));
    return ret;
  }

  public bool updateDenominatorByName(string name, ms_quant_numerator denominator) {
    bool ret = msparserPINVOKE.ms_quant_ratio_updateDenominatorByName(swigCPtr, name, ms_quant_numerator.getCPtr(denominator));
    return ret;
  }

  public bool deleteDenominatorByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_ratio_deleteDenominatorByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteDenominatorByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_ratio_deleteDenominatorByName(swigCPtr, name);
    return ret;
  }

  public string getDenominatorSchemaType() {
    string ret = msparserPINVOKE.ms_quant_ratio_getDenominatorSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Optional name, as a have/get/set/drop group backed entirely by the native object.
  /// </summary>
  public bool haveName() {
    bool ret = msparserPINVOKE.ms_quant_ratio_haveName(swigCPtr);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_quant_ratio_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_quant_ratio_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_quant_ratio_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_ratio_getNameSchemaType(swigCPtr);
    return ret;
  }

}

}

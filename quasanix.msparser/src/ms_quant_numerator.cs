/*
 * Wraps a native quantitation numerator with three string values: name and coefficient, each with
 * have, get, set and drop accessors, and content, which has only get and set. Each value also has
 * a schema-type query. Values live only in the native object, and this wrapper forwards each call
 * with its handle. The public constructors own the native object, and Dispose deletes it once.
 */
using System;

namespace quasanix.msparser {
public class ms_quant_numerator : ms_xml_IValidatable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// swigCPtr holds the pointer as this class, while the base class gets the upcast one.
  /// </summary>
  internal ms_quant_numerator(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_numerator_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_quant_numerator obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_quant_numerator obj) {
    // The ownership flag is checked first, so a non-owning numerator throws rather than handing
    // out a pointer it does not control.
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    lock(this) {
      // Resetting the handle to zero after the optional delete makes later Dispose calls do
      // nothing but call base.Dispose.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_numerator(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_quant_numerator() : this(msparserPINVOKE.new_ms_quant_numerator__SWIG_0(), true) {
  }

  public ms_quant_numerator(ms_quant_numerator src) : this(msparserPINVOKE.new_ms_quant_numerator__SWIG_1(ms_quant_numerator.getCPtr(src)), true) {
    // Rethrows any exception the native copy left pending.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_numerator_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_numerator right) {
    msparserPINVOKE.ms_quant_numerator_copyFrom(swigCPtr, ms_quant_numerator.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_numerator_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_numerator_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_numerator_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveName() {
    bool ret = msparserPINVOKE.ms_quant_numerator_haveName(swigCPtr);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_quant_numerator_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_quant_numerator_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_quant_numerator_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_numerator_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveCoefficient() {
    bool ret = msparserPINVOKE.ms_quant_numerator_haveCoefficient(swigCPtr);
    return ret;
  }

  public string getCoefficient() {
    string ret = msparserPINVOKE.ms_quant_numerator_getCoefficient(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The coefficient is passed and returned as a string, with no numeric parsing on this side.
  /// </summary>
  public void setCoefficient(string value) {
    msparserPINVOKE.ms_quant_numerator_setCoefficient(swigCPtr, value);
  }

  public void dropCoefficient() {
    msparserPINVOKE.ms_quant_numerator_dropCoefficient(swigCPtr);
  }

  public string getCoefficientSchemaType() {
    string ret = msparserPINVOKE.ms_quant_numerator_getCoefficientSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike name and coefficient, content has no have or drop accessor; it can only be read, set
  /// and queried for its schema type.
  /// </summary>
  public string getContent() {
    string ret = msparserPINVOKE.ms_quant_numerator_getContent(swigCPtr);
    return ret;
  }

  public void setContent(string value) {
    msparserPINVOKE.ms_quant_numerator_setContent(swigCPtr, value);
  }

  public string getContentSchemaType() {
    string ret = msparserPINVOKE.ms_quant_numerator_getContentSchemaType(swigCPtr);
    return ret;
  }
}
}

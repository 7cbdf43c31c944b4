/*
 * Wraps a native XML parameter with name and description values, each in a have/get/set/drop
 * group, plus a value with get and set. Each method forwards the stored handle to msparserPINVOKE.
 * The class declares no public constructor, so instances come through the internal constructor
 * with an ownership flag chosen by the caller. Its three schema-type getters are virtual, so a
 * subclass can override what they report while the other accessors stay fixed.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_xml_parameter : ms_xml_IValidatable {
  /// <summary>
  /// Native pointer for this type, kept apart from the upcast pointer given to the base class.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn true makes Dispose delete the native parameter, while false leaves it to its owner.
  /// </summary>
  internal ms_xml_parameter(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_xml_parameter_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null maps to a zero handle, so copyFrom with null sends a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(ms_xml_parameter obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws ApplicationException if the wrapper does not own its memory. Otherwise it clears
  /// ownership, disposes without deleting and returns the saved handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_xml_parameter obj) {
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
    // Within the lock, an owning wrapper clears its flag and deletes the native object once. The
    // handle is then zeroed, so repeat calls reach only base.Dispose.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_xml_parameter(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public void defaultValues() {
    msparserPINVOKE.ms_xml_parameter_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_xml_parameter right) {
    msparserPINVOKE.ms_xml_parameter_copyFrom(swigCPtr, ms_xml_parameter.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameter_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_parameter_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_xml_parameter_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveName() {
    bool ret = msparserPINVOKE.ms_xml_parameter_haveName(swigCPtr);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_xml_parameter_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_xml_parameter_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_xml_parameter_dropName(swigCPtr);
  }

  /// <summary>
  /// Virtual, unlike the other accessors, so a subclass override changes what callers get through
  /// an ms_xml_parameter reference.
  /// </summary>
  public virtual string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameter_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveDescription() {
    bool ret = msparserPINVOKE.ms_xml_parameter_haveDescription(swigCPtr);
    return ret;
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_xml_parameter_getDescription(swigCPtr);
    return ret;
  }

  public void setDescription(string value) {
    msparserPINVOKE.ms_xml_parameter_setDescription(swigCPtr, value);
  }

  public void dropDescription() {
    msparserPINVOKE.ms_xml_parameter_dropDescription(swigCPtr);
  }

  public virtual string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameter_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The value has no have or drop call here. Get and set forward straight to the native object.
  /// </summary>
  public string getValue() {
    string ret = msparserPINVOKE.ms_xml_parameter_getValue(swigCPtr);
    return ret;
  }

  public void setValue(string value) {
    msparserPINVOKE.ms_xml_parameter_setValue(swigCPtr, value);
  }

  public virtual string getValueSchemaType() {
    string ret = msparserPINVOKE.ms_xml_parameter_getValueSchemaType(swigCPtr);
    return ret;
  }

}

}

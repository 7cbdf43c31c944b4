/*
 * Wraps one native element record with four optional fields: title, full name, average mass and
 * monoisotopic mass. Each field has have, get, set and drop calls, plus a query for its schema
 * type. Mass getters return a string, and the AsNumber variants return a double. setAvgeMass and
 * setMonoMass report their outcome as a bool, and one overload of each also takes an ms_errs
 * object. Ownership follows the swigCMemOwn flag: an instance built by a public constructor owns
 * its native object, while one handed out by ms_umod_configfile getters does not.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_element : ms_xml_IValidatable {
  /// <summary>
  /// Keeps this wrapper reachable during each native call that receives it. It becomes a zero
  /// handle after Dispose.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the pointer converted by ms_umod_element_SWIGUpcast; this class keeps the
  /// unconverted one for its own calls.
  /// </summary>
  internal ms_umod_element(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_element_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_element obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if this wrapper does not own the native element. Otherwise it clears the flag before
  /// Dispose, so the returned handle still points to a live object; null yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_element obj) {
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
  /// Deletes the native element only when owned, zeroes the handle so repeated calls do nothing,
  /// and always calls the base Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_element(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_umod_element() : this(msparserPINVOKE.new_ms_umod_element__SWIG_0(), true) {
  }

  /// <summary>
  /// Rethrows a native error recorded during the copy.
  /// </summary>
  public ms_umod_element(ms_umod_element src) : this(msparserPINVOKE.new_ms_umod_element__SWIG_1(ms_umod_element.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_umod_element_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_umod_element right) {
    msparserPINVOKE.ms_umod_element_copyFrom(swigCPtr, ms_umod_element.getCPtr(right));
  }

  /// <summary>
  /// Overrides of ms_xml_IValidatable members; each returns the string produced by this element's
  /// native implementation.
  /// </summary>
  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_element_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_element_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_element_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Call the have method before relying on the matching get, because the getter alone does not
  /// show whether the field is set.
  /// </summary>
  public bool haveTitle() {
    bool ret = msparserPINVOKE.ms_umod_element_haveTitle(swigCPtr);
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_umod_element_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_umod_element_setTitle(swigCPtr, value);
  }

  public void dropTitle() {
    msparserPINVOKE.ms_umod_element_dropTitle(swigCPtr);
  }

  public string getTitleSchemaType() {
    string ret = msparserPINVOKE.ms_umod_element_getTitleSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFullName() {
    bool ret = msparserPINVOKE.ms_umod_element_haveFullName(swigCPtr);
    return ret;
  }

  public string getFullName() {
    string ret = msparserPINVOKE.ms_umod_element_getFullName(swigCPtr);
    return ret;
  }

  public void setFullName(string value) {
    msparserPINVOKE.ms_umod_element_setFullName(swigCPtr, value);
  }

  public void dropFullName() {
    msparserPINVOKE.ms_umod_element_dropFullName(swigCPtr);
  }

  public string getFullNameSchemaType() {
    string ret = msparserPINVOKE.ms_umod_element_getFullNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAvgeMass() {
    bool ret = msparserPINVOKE.ms_umod_element_haveAvgeMass(swigCPtr);
    return ret;
  }

  public string getAvgeMass() {
    string ret = msparserPINVOKE.ms_umod_element_getAvgeMass(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the mass as a double instead of the string form returned by getAvgeMass.
  /// </summary>
  public double getAvgeMassAsNumber() {
    double ret = msparserPINVOKE.ms_umod_element_getAvgeMassAsNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// err is passed as a handle beside the value, and the bool result comes from native code. A null
  /// err reaches native code as a null pointer.
  /// </summary>
  public bool setAvgeMass(string value, ms_errs err) {
    bool ret = msparserPINVOKE.ms_umod_element_setAvgeMass__SWIG_0(swigCPtr, value, ms_errs.getCPtr(err));
    return ret;
  }

  public bool setAvgeMass(string value) {
    bool ret = msparserPINVOKE.ms_umod_element_setAvgeMass__SWIG_1(swigCPtr, value);
    return ret;
  }

  /// <summary>
  /// Removes the optional average mass, so haveAvgeMass then reports its absence.
  /// </summary>
  public void dropAvgeMass() {
    msparserPINVOKE.ms_umod_element_dropAvgeMass(swigCPtr);
  }

  public string getAvgeMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_element_getAvgeMassSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMonoMass() {
    bool ret = msparserPINVOKE.ms_umod_element_haveMonoMass(swigCPtr);
    return ret;
  }

  public string getMonoMass() {
    string ret = msparserPINVOKE.ms_umod_element_getMonoMass(swigCPtr);
    return ret;
  }

  public double getMonoMassAsNumber() {
    double ret = msparserPINVOKE.ms_umod_element_getMonoMassAsNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Same contract as setAvgeMass: a bool result, with err passed to native code as a handle.
  /// </summary>
  public bool setMonoMass(string value, ms_errs err) {
    bool ret = msparserPINVOKE.ms_umod_element_setMonoMass__SWIG_0(swigCPtr, value, ms_errs.getCPtr(err));
    return ret;
  }

  public bool setMonoMass(string value) {
    bool ret = msparserPINVOKE.ms_umod_element_setMonoMass__SWIG_1(swigCPtr, value);
    return ret;
  }

  public void dropMonoMass() {
    msparserPINVOKE.ms_umod_element_dropMonoMass(swigCPtr);
  }

  public string getMonoMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_element_getMonoMassSchemaType(swigCPtr);
    return ret;
  }

}

}

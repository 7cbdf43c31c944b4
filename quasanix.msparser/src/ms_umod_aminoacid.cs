/*
 * Presents an unmanaged amino-acid record as an ms_xml_IValidatable, and each member forwards the
 * held pointer to a same-named msparserPINVOKE function and returns its value unchanged. The
 * record keeps a list of ms_umod_elemref entries, read and changed by index, plus five fields
 * (Title, ThreeLetter, FullName, AvgeMass, MonoMass), each with have, get, set, drop and
 * schema-type calls. getElemRef returns a wrapper that does not own its pointer. Only the copy
 * constructor checks for a pending unmanaged exception.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_aminoacid : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base is built from the upcast pointer while swigCPtr keeps the original; cMemoryOwn
  /// decides whether Dispose deletes the object.
  /// </summary>
  internal ms_umod_aminoacid(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_aminoacid_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_aminoacid obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Returns the pointer and leaves the object alive for the caller to own; it throws if this
  /// wrapper never owned it, and gives a zero handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_aminoacid obj) {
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
  /// Deletes only when owned, clearing the flag first, then zeroes swigCPtr under the lock so a
  /// second call cannot delete again; base.Dispose runs either way.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_aminoacid(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_umod_aminoacid() : this(msparserPINVOKE.new_ms_umod_aminoacid__SWIG_0(), true) {
  }

  public ms_umod_aminoacid(ms_umod_aminoacid src) : this(msparserPINVOKE.new_ms_umod_aminoacid__SWIG_1(ms_umod_aminoacid.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Declared new rather than override, so a call made through an ms_xml_IValidatable reference
  /// runs the base version, not this one.
  /// </summary>
  public new void defaultValues() {
    msparserPINVOKE.ms_umod_aminoacid_defaultValues(swigCPtr);
  }

  /// <summary>
  /// A null right is passed as a zero handle, and unlike the copy constructor no pending exception
  /// is checked afterwards.
  /// </summary>
  public void copyFrom(ms_umod_aminoacid right) {
    msparserPINVOKE.ms_umod_aminoacid_copyFrom(swigCPtr, ms_umod_aminoacid.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_aminoacid_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Takes the same schema argument as validateShallow but calls a separate entry point; the string
  /// result is returned exactly as received.
  /// </summary>
  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_aminoacid_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfElemRefs() {
    int ret = msparserPINVOKE.ms_umod_aminoacid_getNumberOfElemRefs(swigCPtr);
    return ret;
  }

  public void clearElemRefs() {
    msparserPINVOKE.ms_umod_aminoacid_clearElemRefs(swigCPtr);
  }

  public void appendElemRef(ms_umod_elemref elemref) {
    msparserPINVOKE.ms_umod_aminoacid_appendElemRef(swigCPtr, ms_umod_elemref.getCPtr(elemref));
  }

  public ms_umod_elemref getElemRef(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_aminoacid_getElemRef(swigCPtr, idx);
    // A zero pointer gives null; otherwise the wrapper is built with ownership false, so disposing
    // it never deletes the element, and it keeps no reference to this object.
    ms_umod_elemref ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_elemref(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool is passed through as returned; nothing here checks idx against getNumberOfElemRefs or
  /// throws on false.
  /// </summary>
  public bool updateElemRef(int idx, ms_umod_elemref elemref) {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_updateElemRef(swigCPtr, idx, ms_umod_elemref.getCPtr(elemref));
    return ret;
  }

  public bool deleteElemRef(int idx) {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_deleteElemRef(swigCPtr, idx);
    return ret;
  }

  public string getElemRefSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getElemRefSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each field below has the same five calls, all forwarding directly with no exception check, so
  /// get returns whatever the unmanaged side gives regardless of what have reports.
  /// </summary>
  public bool haveTitle() {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_haveTitle(swigCPtr);
    return ret;
  }
  public string getTitle() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getTitle(swigCPtr);
    return ret;
  }
  public void setTitle(string value) {
    msparserPINVOKE.ms_umod_aminoacid_setTitle(swigCPtr, value);
  }
  public void dropTitle() {
    msparserPINVOKE.ms_umod_aminoacid_dropTitle(swigCPtr);
  }
  public string getTitleSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getTitleSchemaType(swigCPtr);
    return ret;
  }

  public bool haveThreeLetter() {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_haveThreeLetter(swigCPtr);
    return ret;
  }
  public string getThreeLetter() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getThreeLetter(swigCPtr);
    return ret;
  }
  public void setThreeLetter(string value) {
    msparserPINVOKE.ms_umod_aminoacid_setThreeLetter(swigCPtr, value);
  }
  public void dropThreeLetter() {
    msparserPINVOKE.ms_umod_aminoacid_dropThreeLetter(swigCPtr);
  }
  public string getThreeLetterSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getThreeLetterSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFullName() {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_haveFullName(swigCPtr);
    return ret;
  }
  public string getFullName() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getFullName(swigCPtr);
    return ret;
  }
  public void setFullName(string value) {
    msparserPINVOKE.ms_umod_aminoacid_setFullName(swigCPtr, value);
  }
  public void dropFullName() {
    msparserPINVOKE.ms_umod_aminoacid_dropFullName(swigCPtr);
  }
  public string getFullNameSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getFullNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAvgeMass() {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_haveAvgeMass(swigCPtr);
    return ret;
  }
  public double getAvgeMass() {
    double ret = msparserPINVOKE.ms_umod_aminoacid_getAvgeMass(swigCPtr);
    return ret;
  }
  /// <summary>
  /// The double goes straight through; no range or sign check happens in this wrapper.
  /// </summary>
  public void setAvgeMass(double value) {
    msparserPINVOKE.ms_umod_aminoacid_setAvgeMass(swigCPtr, value);
  }
  public void dropAvgeMass() {
    msparserPINVOKE.ms_umod_aminoacid_dropAvgeMass(swigCPtr);
  }
  public string getAvgeMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getAvgeMassSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMonoMass() {
    bool ret = msparserPINVOKE.ms_umod_aminoacid_haveMonoMass(swigCPtr);
    return ret;
  }
  public double getMonoMass() {
    double ret = msparserPINVOKE.ms_umod_aminoacid_getMonoMass(swigCPtr);
    return ret;
  }
  public void setMonoMass(double value) {
    msparserPINVOKE.ms_umod_aminoacid_setMonoMass(swigCPtr, value);
  }
  public void dropMonoMass() {
    msparserPINVOKE.ms_umod_aminoacid_dropMonoMass(swigCPtr);
  }
  public string getMonoMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_aminoacid_getMonoMassSchemaType(swigCPtr);
    return ret;
  }

}

}

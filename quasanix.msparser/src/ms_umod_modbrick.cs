/*
 * Wraps a native modbrick object in a managed class, and every public method forwards to
 * msparserPINVOKE with the stored handle. The handle and the inherited ownership flag decide
 * whether Dispose deletes the native object. Objects built by the public constructors own theirs,
 * while wrappers returned by getElemRef only borrow. Optional scalar fields follow a
 * have/get/set/drop pattern. The element-reference list is handled by index through count, clear,
 * append, get, update and delete calls.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_modbrick : ms_xml_IValidatable {
  /// <summary>
  /// Pointer to the native object as this derived type, kept apart from the upcast pointer the base
  /// holds; it is reset to zero on Dispose, which turns a repeat Dispose into a no-op.
  /// </summary>
  private HandleRef swigCPtr;
  
  /// <summary>
  /// The base receives the upcast pointer so base-class calls reach the same native object viewed
  /// as its parent type; cMemoryOwn decides whether Dispose later deletes it.
  /// </summary>
  internal ms_umod_modbrick(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_modbrick_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }
  
  /// <summary>
  /// Null maps to a zero handle, so a null argument reaches the native side as a null pointer
  /// instead of raising NullReferenceException here.
  /// </summary>
  internal static HandleRef getCPtr(ms_umod_modbrick obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
  
  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose, so
  /// Dispose only zeroes the handle and skips the native delete, and the saved pointer is returned.
  /// Throws ApplicationException when this wrapper does not own its object; null yields a zero
  /// handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_modbrick obj) {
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
  /// Runs under a lock on the instance and deletes the native object only when owned. The flag is
  /// cleared before the delete and the handle zeroed after, so a second call does nothing native.
  /// The base Dispose runs in every case.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_modbrick(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a native object with default content and owns it, so disposing this wrapper deletes
  /// it.
  /// </summary>
  public ms_umod_modbrick() : this(msparserPINVOKE.new_ms_umod_modbrick__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src on the native side and owns the copy; a null src goes across as a zero handle. Any
  /// error the native call recorded is rethrown as a managed exception once the chained constructor
  /// returns.
  /// </summary>
  public ms_umod_modbrick(ms_umod_modbrick src) : this(msparserPINVOKE.new_ms_umod_modbrick__SWIG_1(ms_umod_modbrick.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_umod_modbrick_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_umod_modbrick right) {
    msparserPINVOKE.ms_umod_modbrick_copyFrom(swigCPtr, ms_umod_modbrick.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the native validation result as a string, checked against the given schema object;
  /// validateDeep below takes the same schema argument.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_modbrick_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_modbrick_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Size of the index-based element-reference list; updateElemRef and deleteElemRef report through
  /// their bool result whether the native side accepted the index.
  /// </summary>
  public int getNumberOfElemRefs() {
    int ret = msparserPINVOKE.ms_umod_modbrick_getNumberOfElemRefs(swigCPtr);
    return ret;
  }

  public void clearElemRefs() {
    msparserPINVOKE.ms_umod_modbrick_clearElemRefs(swigCPtr);
  }

  public void appendElemRef(ms_umod_elemref elemref) {
    msparserPINVOKE.ms_umod_modbrick_appendElemRef(swigCPtr, ms_umod_elemref.getCPtr(elemref));
  }

  /// <summary>
  /// Wraps the returned pointer with cMemoryOwn false, so disposing the result never deletes the
  /// element held inside this object; a null native pointer comes back as null.
  /// </summary>
  public ms_umod_elemref getElemRef(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_modbrick_getElemRef(swigCPtr, idx);
    ms_umod_elemref ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_elemref(cPtr, false);
    return ret;
  }

  public bool updateElemRef(int idx, ms_umod_elemref elemref) {
    bool ret = msparserPINVOKE.ms_umod_modbrick_updateElemRef(swigCPtr, idx, ms_umod_elemref.getCPtr(elemref));
    return ret;
  }

  public bool deleteElemRef(int idx) {
    bool ret = msparserPINVOKE.ms_umod_modbrick_deleteElemRef(swigCPtr, idx);
    return ret;
  }

  public string getElemRefSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getElemRefSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Title, FullName, AvgeMass and MonoMass share one pattern: have reports whether the optional
  /// value is present, set stores it, drop removes it, and the SchemaType getter returns that
  /// field's schema type name.
  /// </summary>
  public bool haveTitle() {
    bool ret = msparserPINVOKE.ms_umod_modbrick_haveTitle(swigCPtr);
    return ret;
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_umod_modbrick_setTitle(swigCPtr, value);
  }

  public void dropTitle() {
    msparserPINVOKE.ms_umod_modbrick_dropTitle(swigCPtr);
  }

  public string getTitleSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getTitleSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFullName() {
    bool ret = msparserPINVOKE.ms_umod_modbrick_haveFullName(swigCPtr);
    return ret;
  }

  public string getFullName() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getFullName(swigCPtr);
    return ret;
  }

  public void setFullName(string value) {
    msparserPINVOKE.ms_umod_modbrick_setFullName(swigCPtr, value);
  }

  public void dropFullName() {
    msparserPINVOKE.ms_umod_modbrick_dropFullName(swigCPtr);
  }

  public string getFullNameSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getFullNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAvgeMass() {
    bool ret = msparserPINVOKE.ms_umod_modbrick_haveAvgeMass(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the mass as a double; haveAvgeMass is the way to tell a stored value from an absent
  /// one.
  /// </summary>
  public double getAvgeMass() {
    double ret = msparserPINVOKE.ms_umod_modbrick_getAvgeMass(swigCPtr);
    return ret;
  }

  public void setAvgeMass(double value) {
    msparserPINVOKE.ms_umod_modbrick_setAvgeMass(swigCPtr, value);
  }

  public void dropAvgeMass() {
    msparserPINVOKE.ms_umod_modbrick_dropAvgeMass(swigCPtr);
  }

  public string getAvgeMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getAvgeMassSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMonoMass() {
    bool ret = msparserPINVOKE.ms_umod_modbrick_haveMonoMass(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Same shape as getAvgeMass; haveMonoMass reports presence.
  /// </summary>
  public double getMonoMass() {
    double ret = msparserPINVOKE.ms_umod_modbrick_getMonoMass(swigCPtr);
    return ret;
  }

  public void setMonoMass(double value) {
    msparserPINVOKE.ms_umod_modbrick_setMonoMass(swigCPtr, value);
  }

  public void dropMonoMass() {
    msparserPINVOKE.ms_umod_modbrick_dropMonoMass(swigCPtr);
  }

  public string getMonoMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_modbrick_getMonoMassSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native ms_quant_component object, an ms_xml_IValidatable subclass, and forwards each
 * public call to msparserPINVOKE with the handle in swigCPtr. Besides the optional single values
 * Moverz, FileIndex, Name and Satellite, it exposes four lists held on the native side:
 * modification groups, isotopes, file indexes and corrections. Each list has the same shape: a
 * count, clear, append, indexed lookup, update and delete. Modification groups can also be reached
 * by name. Lookups return null when the native side yields a zero pointer, and otherwise return
 * wrappers created with ownership false.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_quant_component : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base gets the upcast pointer and swigCPtr keeps this type's pointer. cMemoryOwn decides
  /// whether Dispose deletes it.
  /// </summary>
  internal ms_quant_component(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_quant_component_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_component obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Gives the native object to the caller. It fails if this wrapper does not own the object, and
  /// it clears ownership before Dispose so nothing is deleted.
  /// </summary>
  internal static HandleRef swigRelease(ms_quant_component obj) {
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
  /// Deletes at most once: the lock serialises calls, the flag is cleared before the delete, and
  /// the handle is zeroed so that repeat calls skip straight to base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_quant_component(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a new native component owned by this wrapper.
  /// </summary>
  public ms_quant_component() : this(msparserPINVOKE.new_ms_quant_component__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src natively and rethrows any exception the native layer recorded. A null src passes a
  /// zero pointer.
  /// </summary>
  public ms_quant_component(ms_quant_component src) : this(msparserPINVOKE.new_ms_quant_component__SWIG_1(ms_quant_component.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_quant_component_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_quant_component right) {
    msparserPINVOKE.ms_quant_component_copyFrom(swigCPtr, ms_quant_component.getCPtr(right));
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both validation calls return native result strings, and a null schema goes through as a zero
  /// pointer.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_component_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_quant_component_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public bool haveMoverz() {
    bool ret = msparserPINVOKE.ms_quant_component_haveMoverz(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns null for a zero pointer. Otherwise the wrapper is built with ownership false, so it
  /// does not take on deleting the native value.
  /// </summary>
  public ms_quant_moverz getMoverz() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getMoverz(swigCPtr);
    ms_quant_moverz ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_moverz(cPtr, false);
    return ret;
  }

  /// <summary>
  /// A null moverz reaches the native setter as a zero pointer.
  /// </summary>
  public void setMoverz(ms_quant_moverz moverz) {
    msparserPINVOKE.ms_quant_component_setMoverz(swigCPtr, ms_quant_moverz.getCPtr(moverz));
  }

  public void dropMoverz() {
    msparserPINVOKE.ms_quant_component_dropMoverz(swigCPtr);
  }

  public string getMoverzSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getMoverzSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Modification groups can be reached by index or by name. Each lookup returns null when the
  /// native side yields a zero pointer.
  /// </summary>
  public int getNumberOfModificationGroups() {
    int ret = msparserPINVOKE.ms_quant_component_getNumberOfModificationGroups(swigCPtr);
    return ret;
  }

  public void clearModificationGroups() {
    msparserPINVOKE.ms_quant_component_clearModificationGroups(swigCPtr);
  }

  /// <summary>
  /// The item is passed by handle, so a null item becomes a zero pointer.
  /// </summary>
  public void appendModificationGroup(ms_quant_modgroup item) {
    msparserPINVOKE.ms_quant_component_appendModificationGroup(swigCPtr, ms_quant_modgroup.getCPtr(item));
  }

  public ms_quant_modgroup getModificationGroupByNumber(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getModificationGroupByNumber(swigCPtr, idx);
    ms_quant_modgroup ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_modgroup(cPtr, false);
    return ret;
  }

  public ms_quant_modgroup getModificationGroupByName(string name) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getModificationGroupByName(swigCPtr, name);
    ms_quant_modgroup ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_modgroup(cPtr, false);
    return ret;
  }

  /// <summary>
  /// No pending-exception check follows these update and delete calls, so the bool returned by the
  /// native side is their only result.
  /// </summary>
  public bool updateModificationGroupByNumber(int idx, ms_quant_modgroup modgroup) {
    bool ret = msparserPINVOKE.ms_quant_component_updateModificationGroupByNumber(swigCPtr, idx, ms_quant_modgroup.getCPtr(modgroup));
    return ret;
  }

  public bool updateModificationGroupByName(string name, ms_quant_modgroup modgroup) {
    bool ret = msparserPINVOKE.ms_quant_component_updateModificationGroupByName(swigCPtr, name, ms_quant_modgroup.getCPtr(modgroup));
    return ret;
  }

  public bool deleteModificationGroupByNumber(int idx) {
    bool ret = msparserPINVOKE.ms_quant_component_deleteModificationGroupByNumber(swigCPtr, idx);
    return ret;
  }

  public bool deleteModificationGroupByName(string name) {
    bool ret = msparserPINVOKE.ms_quant_component_deleteModificationGroupByName(swigCPtr, name);
    return ret;
  }

  public string getModificationGroupSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getModificationGroupSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Isotopes form an index-only list with no by-name lookup.
  /// </summary>
  public int getNumberOfIsotopes() {
    int ret = msparserPINVOKE.ms_quant_component_getNumberOfIsotopes(swigCPtr);
    return ret;
  }

  public void clearIsotopes() {
    msparserPINVOKE.ms_quant_component_clearIsotopes(swigCPtr);
  }

  public void appendIsotope(ms_quant_isotope isotope) {
    msparserPINVOKE.ms_quant_component_appendIsotope(swigCPtr, ms_quant_isotope.getCPtr(isotope));
  }

  /// <summary>
  /// Returns null for a zero pointer, else a wrapper with ownership false.
  /// </summary>
  public ms_quant_isotope getIsotope(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getIsotope(swigCPtr, idx);
    ms_quant_isotope ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_isotope(cPtr, false);
    return ret;
  }

  public bool updateIsotope(int idx, ms_quant_isotope isotope) {
    bool ret = msparserPINVOKE.ms_quant_component_updateIsotope(swigCPtr, idx, ms_quant_isotope.getCPtr(isotope));
    return ret;
  }

  public bool deleteIsotope(int idx) {
    bool ret = msparserPINVOKE.ms_quant_component_deleteIsotope(swigCPtr, idx);
    return ret;
  }

  public string getIsotopeSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getIsotopeSchemaType(swigCPtr);
    return ret;
  }

  public bool haveFileIndex() {
    bool ret = msparserPINVOKE.ms_quant_component_haveFileIndex(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This parameterless getFileIndex returns a plain int. It uses a different native entry point
  /// from the getFileIndex(int) overload below, which reads one entry of the file-index object
  /// list.
  /// </summary>
  public int getFileIndex() {
    int ret = msparserPINVOKE.ms_quant_component_getFileIndex__SWIG_0(swigCPtr);
    return ret;
  }

  public void setFileIndex(int file_index) {
    msparserPINVOKE.ms_quant_component_setFileIndex(swigCPtr, file_index);
  }

  public void dropFileIndex() {
    msparserPINVOKE.ms_quant_component_dropFileIndex(swigCPtr);
  }

  public string getFileIndexSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getFileIndexSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The file-index list holds ms_quant_file_index objects and goes through different native calls
  /// from the single int value above.
  /// </summary>
  public int getNumberOfFileIndexes() {
    int ret = msparserPINVOKE.ms_quant_component_getNumberOfFileIndexes(swigCPtr);
    return ret;
  }

  public void clearFileIndexes() {
    msparserPINVOKE.ms_quant_component_clearFileIndexes(swigCPtr);
  }

  public void appendFileIndex(ms_quant_file_index file_index) {
    msparserPINVOKE.ms_quant_component_appendFileIndex(swigCPtr, ms_quant_file_index.getCPtr(file_index));
  }

  /// <summary>
  /// An int argument selects this list lookup rather than the int getter. It returns null for a
  /// zero pointer.
  /// </summary>
  public ms_quant_file_index getFileIndex(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getFileIndex__SWIG_1(swigCPtr, idx);
    ms_quant_file_index ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_file_index(cPtr, false);
    return ret;
  }

  public bool updateFileIndex(int idx, ms_quant_file_index file_index) {
    bool ret = msparserPINVOKE.ms_quant_component_updateFileIndex(swigCPtr, idx, ms_quant_file_index.getCPtr(file_index));
    return ret;
  }

  public bool deleteFileIndex(int idx) {
    bool ret = msparserPINVOKE.ms_quant_component_deleteFileIndex(swigCPtr, idx);
    return ret;
  }

  /// <summary>
  /// Corrections follow the same index-only list shape as isotopes.
  /// </summary>
  public int getNumberOfCorrections() {
    int ret = msparserPINVOKE.ms_quant_component_getNumberOfCorrections(swigCPtr);
    return ret;
  }

  public void clearCorrections() {
    msparserPINVOKE.ms_quant_component_clearCorrections(swigCPtr);
  }

  public void appendCorrection(ms_quant_correction correction) {
    msparserPINVOKE.ms_quant_component_appendCorrection(swigCPtr, ms_quant_correction.getCPtr(correction));
  }

  public ms_quant_correction getCorrection(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getCorrection(swigCPtr, idx);
    ms_quant_correction ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_correction(cPtr, false);
    return ret;
  }

  public bool updateCorrection(int idx, ms_quant_correction isotope) {
    bool ret = msparserPINVOKE.ms_quant_component_updateCorrection(swigCPtr, idx, ms_quant_correction.getCPtr(isotope));
    return ret;
  }

  public bool deleteCorrection(int idx) {
    bool ret = msparserPINVOKE.ms_quant_component_deleteCorrection(swigCPtr, idx);
    return ret;
  }

  public string getCorrectionSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getCorrectionSchemaType(swigCPtr);
    return ret;
  }

  public bool haveName() {
    bool ret = msparserPINVOKE.ms_quant_component_haveName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Name is a plain string with the same have, get, set, drop and schema-type calls as the other
  /// optional values.
  /// </summary>
  public string getName() {
    string ret = msparserPINVOKE.ms_quant_component_getName(swigCPtr);
    return ret;
  }

  public void setName(string value) {
    msparserPINVOKE.ms_quant_component_setName(swigCPtr, value);
  }

  public void dropName() {
    msparserPINVOKE.ms_quant_component_dropName(swigCPtr);
  }

  public string getNameSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveSatellite() {
    bool ret = msparserPINVOKE.ms_quant_component_haveSatellite(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns null when the native side yields a zero pointer. Otherwise the wrapper is created with
  /// ownership false.
  /// </summary>
  public ms_quant_satellite getSatellite() {
    IntPtr cPtr = msparserPINVOKE.ms_quant_component_getSatellite(swigCPtr);
    ms_quant_satellite ret = (cPtr == IntPtr.Zero) ? null : new ms_quant_satellite(cPtr, false);
    return ret;
  }

  public void setSatellite(ms_quant_satellite satellite) {
    msparserPINVOKE.ms_quant_component_setSatellite(swigCPtr, ms_quant_satellite.getCPtr(satellite));
  }

  public void dropSatellite() {
    msparserPINVOKE.ms_quant_component_dropSatellite(swigCPtr);
  }

  public string getSatelliteSchemaType() {
    string ret = msparserPINVOKE.ms_quant_component_getSatelliteSchemaType(swigCPtr);
    return ret;
  }

}

}

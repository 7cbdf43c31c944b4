/*
 * Presents an unmanaged composition record as an ms_xml_IValidatable, forwarding each call with
 * the held pointer to a matching msparserPINVOKE function. Besides plain and copy construction, it
 * can be built from, or copied from, an ms_quant_composition together with an ms_umod_configfile,
 * and updateMasses takes a config file and an ms_quant_component. It keeps element references by
 * index and three fields with have, get, set and drop calls: CompositionString, AvgeMass and
 * MonoMass. The copy and ms_quant_composition constructors, updateMasses, the two-argument
 * copyFrom and isSameAs rethrow a pending unmanaged exception; the other calls do not check for
 * one.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_umod_composition : ms_xml_IValidatable {
  /// <summary>
  /// Passing this HandleRef to every call keeps the wrapper reachable until the call returns, so
  /// the finalizer cannot free the object mid-call.
  /// </summary>
  private HandleRef swigCPtr;

  internal ms_umod_composition(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_composition_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_composition obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Clears ownership before Dispose so the object survives, then returns its pointer; throws when
  /// not owned and gives a zero handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_composition obj) {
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
  /// Only an owned pointer is deleted, with the flag cleared first so a second Dispose cannot
  /// delete twice; the handle is zeroed in both cases.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_composition(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_umod_composition() : this(msparserPINVOKE.new_ms_umod_composition__SWIG_0(), true) {
  }

  public ms_umod_composition(ms_umod_composition src) : this(msparserPINVOKE.new_ms_umod_composition__SWIG_1(ms_umod_composition.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Both arguments go through getCPtr, so a null one arrives as a zero handle; any error the
  /// unmanaged constructor records is rethrown after the new pointer is stored.
  /// </summary>
  public ms_umod_composition(ms_quant_composition src, ms_umod_configfile umodFile) : this(msparserPINVOKE.new_ms_umod_composition__SWIG_2(ms_quant_composition.getCPtr(src), ms_umod_configfile.getCPtr(umodFile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Returns nothing, so a failure shows only through the pending-exception check after the call.
  /// </summary>
  public void updateMasses(ms_umod_configfile umodFile, ms_quant_component quantComp) {
    msparserPINVOKE.ms_umod_composition_updateMasses(swigCPtr, ms_umod_configfile.getCPtr(umodFile), ms_quant_component.getCPtr(quantComp));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Hides rather than overrides the base method, so a base-typed reference runs the base version.
  /// </summary>
  public new void defaultValues() {
    msparserPINVOKE.ms_umod_composition_defaultValues(swigCPtr);
  }

  /// <summary>
  /// This overload checks no pending exception, while the one below that also takes a config file
  /// does.
  /// </summary>
  public void copyFrom(ms_umod_composition right) {
    msparserPINVOKE.ms_umod_composition_copyFrom__SWIG_0(swigCPtr, ms_umod_composition.getCPtr(right));
  }

  public void copyFrom(ms_quant_composition right, ms_umod_configfile umodFile) {
    msparserPINVOKE.ms_umod_composition_copyFrom__SWIG_1(swigCPtr, ms_quant_composition.getCPtr(right), ms_umod_configfile.getCPtr(umodFile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_composition_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_composition_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_composition_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public int getNumberOfElemRefs() {
    int ret = msparserPINVOKE.ms_umod_composition_getNumberOfElemRefs(swigCPtr);
    return ret;
  }

  public void clearElemRefs() {
    msparserPINVOKE.ms_umod_composition_clearElemRefs(swigCPtr);
  }

  public void appendElemRef(ms_umod_elemref elemref) {
    msparserPINVOKE.ms_umod_composition_appendElemRef(swigCPtr, ms_umod_elemref.getCPtr(elemref));
  }

  public ms_umod_elemref getElemRef(int idx) {
    IntPtr cPtr = msparserPINVOKE.ms_umod_composition_getElemRef(swigCPtr, idx);
    // The returned wrapper does not own the element, so disposing it deletes nothing; a zero
    // pointer gives null.
    ms_umod_elemref ret = (cPtr == IntPtr.Zero) ? null : new ms_umod_elemref(cPtr, false);
    return ret;
  }

  /// <summary>
  /// The bool comes straight from the unmanaged call; this wrapper neither checks idx nor throws on
  /// false.
  /// </summary>
  public bool updateElemRef(int idx, ms_umod_elemref elemref) {
    bool ret = msparserPINVOKE.ms_umod_composition_updateElemRef(swigCPtr, idx, ms_umod_elemref.getCPtr(elemref));
    return ret;
  }

  public bool deleteElemRef(int idx) {
    bool ret = msparserPINVOKE.ms_umod_composition_deleteElemRef(swigCPtr, idx);
    return ret;
  }

  public string getElemRefSchemaType() {
    string ret = msparserPINVOKE.ms_umod_composition_getElemRefSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The field calls below each forward once with no exception check, so a get result is returned
  /// as received, whatever have reports.
  /// </summary>
  public bool haveCompositionString() {
    bool ret = msparserPINVOKE.ms_umod_composition_haveCompositionString(swigCPtr);
    return ret;
  }
  public string getCompositionString() {
    string ret = msparserPINVOKE.ms_umod_composition_getCompositionString(swigCPtr);
    return ret;
  }
  public void setCompositionString(string value) {
    msparserPINVOKE.ms_umod_composition_setCompositionString(swigCPtr, value);
  }
  public void dropCompositionString() {
    msparserPINVOKE.ms_umod_composition_dropCompositionString(swigCPtr);
  }
  public string getCompositionStringSchemaType() {
    string ret = msparserPINVOKE.ms_umod_composition_getCompositionStringSchemaType(swigCPtr);
    return ret;
  }

  public bool haveAvgeMass() {
    bool ret = msparserPINVOKE.ms_umod_composition_haveAvgeMass(swigCPtr);
    return ret;
  }
  public double getAvgeMass() {
    double ret = msparserPINVOKE.ms_umod_composition_getAvgeMass(swigCPtr);
    return ret;
  }
  public void setAvgeMass(double value) {
    msparserPINVOKE.ms_umod_composition_setAvgeMass(swigCPtr, value);
  }
  public void dropAvgeMass() {
    msparserPINVOKE.ms_umod_composition_dropAvgeMass(swigCPtr);
  }
  public string getAvgeMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_composition_getAvgeMassSchemaType(swigCPtr);
    return ret;
  }

  public bool haveMonoMass() {
    bool ret = msparserPINVOKE.ms_umod_composition_haveMonoMass(swigCPtr);
    return ret;
  }
  public double getMonoMass() {
    double ret = msparserPINVOKE.ms_umod_composition_getMonoMass(swigCPtr);
    return ret;
  }
  public void setMonoMass(double value) {
    msparserPINVOKE.ms_umod_composition_setMonoMass(swigCPtr, value);
  }
  public void dropMonoMass() {
    msparserPINVOKE.ms_umod_composition_dropMonoMass(swigCPtr);
  }
  public string getMonoMassSchemaType() {
    string ret = msparserPINVOKE.ms_umod_composition_getMonoMassSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The comparison runs on the unmanaged side; a null right reaches it as a zero handle, and an
  /// error raised there is thrown instead of the bool being returned.
  /// </summary>
  public bool isSameAs(ms_umod_composition right) {
    bool ret = msparserPINVOKE.ms_umod_composition_isSameAs(swigCPtr, ms_umod_composition.getCPtr(right));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

/*
 * Wraps a native neutral-loss record so .NET code can read and edit it through msparserPINVOKE
 * calls. The class keeps no data of its own beyond a handle: each public method passes that
 * handle, plus handles taken from any wrapper arguments, to a matching native entry point.
 * Instances come from the public constructors, which own the new native object, or from the
 * internal constructor, which a caller can use with a pointer it does not own. Only an owning
 * wrapper frees the native object when disposed.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_umod_neutralloss : ms_umod_composition {
  /// <summary>
  /// Pointer to the native object typed as this class; the base class keeps its own upcast view of
  /// the same object. HandleRef keeps this wrapper reachable for the length of each native call.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer after ms_umod_neutralloss_SWIGUpcast converts it, so inherited
  /// methods work on the base view of the same native object; the ownership flag is stored by the
  /// base as swigCMemOwn.
  /// </summary>
  internal ms_umod_neutralloss(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_umod_neutralloss_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_umod_neutralloss obj) {
    // A null wrapper maps to a zero handle, so null arguments go to native code as a null pointer
    // rather than throwing here; a disposed wrapper also yields a zero handle.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object over to another owner: an owned wrapper has its flag cleared first, so
  /// the Dispose that follows zeroes the handle without deleting, and the still-valid pointer is
  /// returned. A wrapper that does not own its object throws instead.
  /// </summary>
  internal static HandleRef swigRelease(ms_umod_neutralloss obj) {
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
    // Runs under a lock on the wrapper so two threads cannot both reach the delete call for one
    // handle.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete, so when base.Dispose runs the flag no longer
          // claims ownership.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_umod_neutralloss(swigCPtr);
        }
        // Zeroing the handle makes a second Dispose call a no-op for this class.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_umod_neutralloss() : this(msparserPINVOKE.new_ms_umod_neutralloss__SWIG_0(), true) {
  }

  public ms_umod_neutralloss(ms_umod_neutralloss src) : this(msparserPINVOKE.new_ms_umod_neutralloss__SWIG_1(ms_umod_neutralloss.getCPtr(src)), true) {
    // A native failure is queued rather than thrown across the call boundary; this check rethrows
    // it here after construction.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds the record from a quantitation neutral loss, using umodFile as the second input; the
  /// overload below does the same for a peptide neutral loss.
  /// </summary>
  public ms_umod_neutralloss(ms_quant_neutralloss src, ms_umod_configfile umodFile) : this(msparserPINVOKE.new_ms_umod_neutralloss__SWIG_2(ms_quant_neutralloss.getCPtr(src), ms_umod_configfile.getCPtr(umodFile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_umod_neutralloss(ms_quant_pepneutralloss src, ms_umod_configfile umodFile) : this(msparserPINVOKE.new_ms_umod_neutralloss__SWIG_3(ms_quant_pepneutralloss.getCPtr(src), ms_umod_configfile.getCPtr(umodFile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public  void defaultValues() {
    msparserPINVOKE.ms_umod_neutralloss_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Unlike the two-argument overloads below, this one does not check for a pending native
  /// exception afterwards.
  /// </summary>
  public  void copyFrom(ms_umod_neutralloss right) {
    msparserPINVOKE.ms_umod_neutralloss_copyFrom__SWIG_0(swigCPtr, ms_umod_neutralloss.getCPtr(right));
  }

  public  void copyFrom(ms_quant_neutralloss right, ms_umod_configfile umodFile) {
    msparserPINVOKE.ms_umod_neutralloss_copyFrom__SWIG_1(swigCPtr, ms_quant_neutralloss.getCPtr(right), ms_umod_configfile.getCPtr(umodFile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public  void copyFrom(ms_quant_pepneutralloss right, ms_umod_configfile umodFile) {
    msparserPINVOKE.ms_umod_neutralloss_copyFrom__SWIG_2(swigCPtr, ms_quant_pepneutralloss.getCPtr(right), ms_umod_configfile.getCPtr(umodFile));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getSchemaType(swigCPtr);
    return ret;
  }

  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_neutralloss_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_umod_neutralloss_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Each optional value has five calls (have, get or is, set, drop, and its schema type), all
  /// forwarded straight to native code with no checks or caching on this side.
  /// </summary>
  public  bool haveFlag() {
    bool ret = msparserPINVOKE.ms_umod_neutralloss_haveFlag(swigCPtr);
    return ret;
  }

  public  bool isFlag() {
    bool ret = msparserPINVOKE.ms_umod_neutralloss_isFlag(swigCPtr);
    return ret;
  }

  public  void setFlag(bool value) {
    msparserPINVOKE.ms_umod_neutralloss_setFlag(swigCPtr, value);
  }

  public  void dropFlag() {
    msparserPINVOKE.ms_umod_neutralloss_dropFlag(swigCPtr);
  }

  public  string getFlagSchemaType() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getFlagSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveCode() {
    bool ret = msparserPINVOKE.ms_umod_neutralloss_haveCode(swigCPtr);
    return ret;
  }

  public  string getCode() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getCode(swigCPtr);
    return ret;
  }

  public  void setCode(string value) {
    msparserPINVOKE.ms_umod_neutralloss_setCode(swigCPtr, value);
  }

  public  void dropCode() {
    msparserPINVOKE.ms_umod_neutralloss_dropCode(swigCPtr);
  }

  public  string getCodeSchemaType() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getCodeSchemaType(swigCPtr);
    return ret;
  }

  public  bool havePairsWith() {
    bool ret = msparserPINVOKE.ms_umod_neutralloss_havePairsWith(swigCPtr);
    return ret;
  }

  public  string getPairsWith() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getPairsWith(swigCPtr);
    return ret;
  }

  public  void setPairsWith(string value) {
    msparserPINVOKE.ms_umod_neutralloss_setPairsWith(swigCPtr, value);
  }

  public  void dropPairsWith() {
    msparserPINVOKE.ms_umod_neutralloss_dropPairsWith(swigCPtr);
  }

  public  string getPairsWithSchemaType() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getPairsWithSchemaType(swigCPtr);
    return ret;
  }

  public  bool haveDescription() {
    bool ret = msparserPINVOKE.ms_umod_neutralloss_haveDescription(swigCPtr);
    return ret;
  }

  public  string getDescription() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getDescription(swigCPtr);
    return ret;
  }

  public  void setDescription(string value) {
    msparserPINVOKE.ms_umod_neutralloss_setDescription(swigCPtr, value);
  }

  public  void dropDescription() {
    msparserPINVOKE.ms_umod_neutralloss_dropDescription(swigCPtr);
  }

  public  string getDescriptionSchemaType() {
    string ret = msparserPINVOKE.ms_umod_neutralloss_getDescriptionSchemaType(swigCPtr);
    return ret;
  }

}

}

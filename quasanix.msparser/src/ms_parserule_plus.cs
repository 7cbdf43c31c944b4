/*
 * Wraps a native rule bundle, reached through msparserPINVOKE, that combines an ms_parserule with
 * a TAX_SPECIES_FORMAT file type, a uint chop value and a database name. Each getter and setter
 * forwards straight to the native object. Enum values cross the boundary as ints, and the embedded
 * rule comes back as a non-owning ms_parserule. The wrapper deletes the native object only while
 * swigCMemOwn is true, either from Dispose or from the finalizer.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_parserule_plus : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// Ownership flag: true means Dispose or the finalizer deletes the native object.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_parserule_plus(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_parserule_plus obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws if nothing is owned; otherwise clears the flag, so Dispose skips the delete, and
  /// returns the handle to the new owner.
  /// </summary>
  internal static HandleRef swigRelease(ms_parserule_plus obj) {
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

  ~ms_parserule_plus() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Serialised by the lock. The native delete runs at most once because the flag is cleared and
  /// the handle zeroed.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_parserule_plus(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_parserule_plus() : this(msparserPINVOKE.new_ms_parserule_plus__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies from src through the native constructor, and a pending native exception is rethrown
  /// here.
  /// </summary>
  public ms_parserule_plus(ms_parserule_plus src) : this(msparserPINVOKE.new_ms_parserule_plus__SWIG_1(ms_parserule_plus.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_parserule_plus_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_parserule_plus right) {
    msparserPINVOKE.ms_parserule_plus_copyFrom(swigCPtr, ms_parserule_plus.getCPtr(right));
  }

  /// <summary>
  /// The native int is cast without a check, so a value outside TAX_SPECIES_FORMAT's members comes
  /// back as an unnamed enum value.
  /// </summary>
  public TAX_SPECIES_FORMAT getFileTypeToSearch() {
    TAX_SPECIES_FORMAT ret = (TAX_SPECIES_FORMAT)msparserPINVOKE.ms_parserule_plus_getFileTypeToSearch(swigCPtr);
    return ret;
  }

  public void setFileTypeToSearch(TAX_SPECIES_FORMAT value) {
    msparserPINVOKE.ms_parserule_plus_setFileTypeToSearch(swigCPtr, (int)value);
  }

  /// <summary>
  /// A zero pointer becomes null. Otherwise the wrapper does not own the rule, so disposing it
  /// leaves the native rule in place.
  /// </summary>
  public ms_parserule getRule() {
    IntPtr cPtr = msparserPINVOKE.ms_parserule_plus_getRule(swigCPtr);
    ms_parserule ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule(cPtr, false);
    return ret;
  }

  /// <summary>
  /// src is passed by handle, and a null src becomes a zero pointer.
  /// </summary>
  public void setRule(ms_parserule src) {
    msparserPINVOKE.ms_parserule_plus_setRule(swigCPtr, ms_parserule.getCPtr(src));
  }

  public uint getChopSource() {
    uint ret = msparserPINVOKE.ms_parserule_plus_getChopSource(swigCPtr);
    return ret;
  }

  public void setChopSource(uint value) {
    msparserPINVOKE.ms_parserule_plus_setChopSource(swigCPtr, value);
  }

  public string getNameOfDB() {
    string ret = msparserPINVOKE.ms_parserule_plus_getNameOfDB(swigCPtr);
    return ret;
  }

  public void setNameOfDB(string name) {
    msparserPINVOKE.ms_parserule_plus_setNameOfDB(swigCPtr, name);
  }

  /// <summary>
  /// The values are distinct powers of two, so they can be ORed as flags: TAX_CHOP_PREFIX |
  /// TAX_CHOP_WORDS is 5, and each bit can still be tested separately.
  /// </summary>
  public enum TAX_CHOP_TYPES {
    TAX_CHOP_PREFIX = 1,
    TAX_CHOP_SUFFIX = 2,
    TAX_CHOP_WORDS = 4
  }

}

}

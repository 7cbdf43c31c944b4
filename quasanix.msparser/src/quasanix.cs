/*
 * Wraps native msparser objects for peptide quantitation keys, lists of keys, peptide ratios,
 * processor options and processor information in disposable C# classes whose operations forward to
 * msparserPINVOKE. Each wrapper holds a HandleRef to its native object plus an ownership flag.
 * When that flag is set, Dispose or the finalizer deletes the native object, and swigRelease hands
 * ownership away instead. Methods pass their own handle, and argument handles obtained through
 * getCPtr, to the native side; many then rethrow any exception the native side left pending.
 * Wrappers built from native results are created either owning, such as keys, ratios and vectors,
 * or borrowed, such as database entries.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Owns or borrows one native quantitation key; every member other than the lifetime helpers
/// forwards to msparserPINVOKE with swigCPtr.
/// </summary>
public class ms_peptide_quant_key : IDisposable {
  /// <summary>
  /// HandleRef pairs the native pointer with this wrapper, so the wrapper stays reachable for the
  /// whole of each P/Invoke call that receives it; it becomes a zero handle after Dispose.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object; it is protected so derived wrappers can
  /// read and clear it.
  /// </summary>
  protected bool swigCMemOwn;

  /// <summary>
  /// Used by factory methods and by other wrappers; cMemoryOwn true makes this wrapper responsible
  /// for deleting cPtr.
  /// </summary>
  internal ms_peptide_quant_key(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null maps to a zero handle, so a null argument reaches native code as a null pointer instead
  /// of throwing here.
  /// </summary>
  internal static HandleRef getCPtr(ms_peptide_quant_key obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. It throws if this wrapper does not own the
  /// object, clears swigCMemOwn so Dispose deletes nothing, and returns the handle that Dispose
  /// then zeroes on the wrapper. A null wrapper yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_peptide_quant_key obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      // Must be cleared before Dispose, otherwise Dispose would delete the very object being
      // handed over.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Runs only if Dispose was never called, because Dispose suppresses finalization.
  /// </summary>
  ~ms_peptide_quant_key() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock serialises a Dispose call against the finalizer. The zero-handle check makes repeated
  /// calls no-ops, since the first call zeroes the handle. A borrowed object, with swigCMemOwn
  /// false, is never deleted, only forgotten.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Clearing the flag first means no later call can reach the native delete for the same
          // object again.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_peptide_quant_key(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Each public constructor obtains a new native key from its own native entry point and takes
  /// ownership of it. The integer overloads do not check for pending exceptions; the string and
  /// copy overloads do.
  /// </summary>
  public ms_peptide_quant_key() : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_0(), true) {
  }

  public ms_peptide_quant_key(int q, int p) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_1(q, p), true) {
  }

  public ms_peptide_quant_key(int q, int p, int charge) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_2(q, p, charge), true) {
  }

  public ms_peptide_quant_key(int ID) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_3(ID), true) {
  }

  /// <summary>
  /// Any exception the native constructor recorded is thrown here, after the wrapper already holds
  /// the returned pointer.
  /// </summary>
  public ms_peptide_quant_key(string opaqueString) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_4(opaqueString), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_key(string opaqueString, int ID) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_5(opaqueString, ID), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Builds from src's handle; a null src is passed on as a zero pointer.
  /// </summary>
  public ms_peptide_quant_key(ms_peptide_quant_key src) : this(msparserPINVOKE.new_ms_peptide_quant_key__SWIG_6(ms_peptide_quant_key.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The out values and the returned bool all come from one native call; nothing is computed on the
  /// managed side.
  /// </summary>
  public bool getQueryAndRank(out int OUTPUT, out int arg1) {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_getQueryAndRank(swigCPtr, out OUTPUT, out arg1);
    return ret;
  }

  public bool getCharge(out int OUTPUT) {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_getCharge(swigCPtr, out OUTPUT);
    return ret;
  }

  public bool getID(out int OUTPUT) {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_getID(swigCPtr, out OUTPUT);
    return ret;
  }

  /// <summary>
  /// Unlike the integer getters, both string getters check for a pending native exception before
  /// returning.
  /// </summary>
  public bool getOpaqueString(out string OUTPUT) {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_getOpaqueString(swigCPtr, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getOpaqueStringAndID(out string OUTPUT, out int arg1) {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_getOpaqueStringAndID(swigCPtr, out OUTPUT, out arg1);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isNil() {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_isNil(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static factory that hands serialisedStr to native code and wraps the result as owned. A
  /// pending native exception is thrown before the wrapper is returned, so the caller gets a
  /// wrapper only when none is pending and must dispose it.
  /// </summary>
  public static ms_peptide_quant_key fromSerialisedString(string serialisedStr) {
    ms_peptide_quant_key ret = new ms_peptide_quant_key(msparserPINVOKE.ms_peptide_quant_key_fromSerialisedString(serialisedStr), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native string form of this key. fromSerialisedString takes a string in the other
  /// direction, and serialisationFormatVersion needs no instance.
  /// </summary>
  public string serialise() {
    string ret = msparserPINVOKE.ms_peptide_quant_key_serialise(swigCPtr);
    return ret;
  }

  public static string serialisationFormatVersion() {
    string ret = msparserPINVOKE.ms_peptide_quant_key_serialisationFormatVersion();
    return ret;
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps a native list of quantitation keys; elements move in and out as ms_peptide_quant_key
/// wrappers.
/// </summary>
public class ms_peptide_quant_key_vector : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  /// <summary>
  /// Same lifetime pattern as ms_peptide_quant_key: the flag decides whether Dispose deletes, and
  /// swigRelease gives up ownership.
  /// </summary>
  internal ms_peptide_quant_key_vector(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_peptide_quant_key_vector obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_peptide_quant_key_vector obj) {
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

  ~ms_peptide_quant_key_vector() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_peptide_quant_key_vector(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Creates a new native list and takes ownership of it.
  /// </summary>
  public ms_peptide_quant_key_vector() : this(msparserPINVOKE.new_ms_peptide_quant_key_vector__SWIG_0(), true) {
  }

  public ms_peptide_quant_key_vector(ms_peptide_quant_key_vector src) : this(msparserPINVOKE.new_ms_peptide_quant_key_vector__SWIG_1(ms_peptide_quant_key_vector.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Passes src's handle; a null src reaches native code as a zero pointer.
  /// </summary>
  public void copyFrom(ms_peptide_quant_key_vector src) {
    msparserPINVOKE.ms_peptide_quant_key_vector_copyFrom(swigCPtr, ms_peptide_quant_key_vector.getCPtr(src));
  }

  public void append(ms_peptide_quant_key_vector src) {
    msparserPINVOKE.ms_peptide_quant_key_vector_append(swigCPtr, ms_peptide_quant_key_vector.getCPtr(src));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int size() {
    int ret = msparserPINVOKE.ms_peptide_quant_key_vector_size(swigCPtr);
    return ret;
  }

  public bool empty() {
    bool ret = msparserPINVOKE.ms_peptide_quant_key_vector_empty(swigCPtr);
    return ret;
  }

  /// <summary>
  /// push uses getCPtr, not swigRelease, so key keeps its ownership flag and is still deleted when
  /// the caller disposes it.
  /// </summary>
  public void push(ms_peptide_quant_key key) {
    msparserPINVOKE.ms_peptide_quant_key_vector_push(swigCPtr, ms_peptide_quant_key.getCPtr(key));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// pop and get wrap the native result as owned, so each call returns a separate wrapper that the
  /// caller must dispose.
  /// </summary>
  public ms_peptide_quant_key pop() {
    ms_peptide_quant_key ret = new ms_peptide_quant_key(msparserPINVOKE.ms_peptide_quant_key_vector_pop(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// idx is passed to native code as is; there is no managed bounds check.
  /// </summary>
  public ms_peptide_quant_key get(int idx) {
    ms_peptide_quant_key ret = new ms_peptide_quant_key(msparserPINVOKE.ms_peptide_quant_key_vector_get(swigCPtr, idx), true);
    return ret;
  }

  /// <summary>
  /// Like push, set leaves key's wrapper owning its own native object.
  /// </summary>
  public void set(int idx, ms_peptide_quant_key key) {
    msparserPINVOKE.ms_peptide_quant_key_vector_set(swigCPtr, idx, ms_peptide_quant_key.getCPtr(key));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void clear() {
    msparserPINVOKE.ms_peptide_quant_key_vector_clear(swigCPtr);
  }

  /// <summary>
  /// Passes both handles to native code; right is neither disposed nor released by this call.
  /// </summary>
  public void swap(ms_peptide_quant_key_vector right) {
    msparserPINVOKE.ms_peptide_quant_key_vector_swap(swigCPtr, ms_peptide_quant_key_vector.getCPtr(right));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps a native quantitation ratio tied to a key and a ratio name. Its value, exclusion, weight
/// and infinite state are read back through getters.
/// </summary>
public class ms_peptide_quant_ratio : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_peptide_quant_ratio(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_peptide_quant_ratio obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_peptide_quant_ratio obj) {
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

  ~ms_peptide_quant_ratio() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_peptide_quant_ratio(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Each overload calls its own native constructor, so any value for an argument it omits is
  /// chosen on the native side. key is passed by handle and keeps its own ownership.
  /// </summary>
  public ms_peptide_quant_ratio(ms_peptide_quant_key key, string ratioName, bool isInfinite) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_0(ms_peptide_quant_key.getCPtr(key), ratioName, isInfinite), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_ratio(ms_peptide_quant_key key, string ratioName) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_1(ms_peptide_quant_key.getCPtr(key), ratioName), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_ratio(ms_peptide_quant_key key, string ratioName, double value, bool isExcluded, double weight) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_2(ms_peptide_quant_key.getCPtr(key), ratioName, value, isExcluded, weight), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_ratio(ms_peptide_quant_key key, string ratioName, double value, bool isExcluded) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_3(ms_peptide_quant_key.getCPtr(key), ratioName, value, isExcluded), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_ratio(ms_peptide_quant_key key, string ratioName, double value) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_4(ms_peptide_quant_key.getCPtr(key), ratioName, value), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_peptide_quant_ratio(ms_peptide_quant_ratio src) : this(msparserPINVOKE.new_ms_peptide_quant_ratio__SWIG_5(ms_peptide_quant_ratio.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_peptide_quant_ratio src) {
    msparserPINVOKE.ms_peptide_quant_ratio_copyFrom(swigCPtr, ms_peptide_quant_ratio.getCPtr(src));
  }

  public bool isMissing() {
    bool ret = msparserPINVOKE.ms_peptide_quant_ratio_isMissing(swigCPtr);
    return ret;
  }

  public bool isInfinite() {
    bool ret = msparserPINVOKE.ms_peptide_quant_ratio_isInfinite(swigCPtr);
    return ret;
  }

  public double getValue() {
    double ret = msparserPINVOKE.ms_peptide_quant_ratio_getValue(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns a new owned wrapper on each call, distinct from the one passed to the constructor, so
  /// it must be disposed separately.
  /// </summary>
  public ms_peptide_quant_key getKey() {
    ms_peptide_quant_key ret = new ms_peptide_quant_key(msparserPINVOKE.ms_peptide_quant_ratio_getKey(swigCPtr), true);
    return ret;
  }

  public string getRatioName() {
    string ret = msparserPINVOKE.ms_peptide_quant_ratio_getRatioName(swigCPtr);
    return ret;
  }

  public bool isExcluded() {
    bool ret = msparserPINVOKE.ms_peptide_quant_ratio_isExcluded(swigCPtr);
    return ret;
  }

  public double getWeight() {
    double ret = msparserPINVOKE.ms_peptide_quant_ratio_getWeight(swigCPtr);
    return ret;
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Extends ms_customproperty. The base receives the pointer converted by
/// ms_processoroptions_SWIGUpcast, while this class keeps its own typed pointer; both levels share
/// the inherited ownership flag.
/// </summary>
public class ms_processoroptions : ms_customproperty {
  /// <summary>
  /// Typed pointer for calls made by this class; it is a separate field from any pointer the base
  /// keeps.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base constructor receives the upcast pointer and cMemoryOwn first; swigCPtr is set
  /// afterwards.
  /// </summary>
  internal ms_processoroptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_processoroptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_processoroptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hides the base swigRelease and returns the derived handle. It clears ownership before Dispose
  /// so nothing is deleted.
  /// </summary>
  internal new static HandleRef swigRelease(ms_processoroptions obj) {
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
  /// Deletes through the derived native destructor if owned, then calls base.Dispose with
  /// swigCMemOwn already false, so the base sees an unowned object.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_processoroptions(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs even when this wrapper's handle was already zero, so the base can clear its own
      // handle.
      base.Dispose(disposing);
    }
  }

  public ms_processoroptions() : this(msparserPINVOKE.new_ms_processoroptions__SWIG_0(), true) {
  }

  public ms_processoroptions(ms_processoroptions src) : this(msparserPINVOKE.new_ms_processoroptions__SWIG_1(ms_processoroptions.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// defaultValues and copyFrom act on the native object in place and do not check for pending
  /// exceptions.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_processoroptions_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_processoroptions right) {
    msparserPINVOKE.ms_processoroptions_copyFrom(swigCPtr, ms_processoroptions.getCPtr(right));
  }

  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_processoroptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_processoroptions_setSectionAvailable(swigCPtr, value);
  }

  public int getNumberOfProcessors() {
    int ret = msparserPINVOKE.ms_processoroptions_getNumberOfProcessors(swigCPtr);
    return ret;
  }

  public void clearProcessors() {
    msparserPINVOKE.ms_processoroptions_clearProcessors(swigCPtr);
  }

  /// <summary>
  /// index is passed to native code without a managed bounds check.
  /// </summary>
  public int getProcessor(int index) {
    int ret = msparserPINVOKE.ms_processoroptions_getProcessor(swigCPtr, index);
    return ret;
  }

  public void appendProcessor(int processorID) {
    msparserPINVOKE.ms_processoroptions_appendProcessor(swigCPtr, processorID);
  }

  public int getNumberOfDatabases() {
    int ret = msparserPINVOKE.ms_processoroptions_getNumberOfDatabases(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A zero native pointer becomes null, so callers must handle null. Otherwise the wrapper is
  /// created non-owning, and disposing it never deletes the native entry.
  /// </summary>
  public ms_dbprocessors getDatabase(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_processoroptions_getDatabase(swigCPtr, index);
    ms_dbprocessors ret = (cPtr == IntPtr.Zero) ? null : new ms_dbprocessors(cPtr, false);
    return ret;
  }

  public void clearDatabases() {
    msparserPINVOKE.ms_processoroptions_clearDatabases(swigCPtr);
  }

  /// <summary>
  /// db is passed by handle and keeps its own ownership flag, so the caller still disposes it.
  /// </summary>
  public void appendDatabase(ms_dbprocessors db) {
    msparserPINVOKE.ms_processoroptions_appendDatabase(swigCPtr, ms_dbprocessors.getCPtr(db));
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps a native processor-information object derived from ms_errors. Counts, topology, thread
/// choice and affinity are all read or set through msparserPINVOKE.
/// </summary>
public class ms_processors : ms_errors {
  private HandleRef swigCPtr;

  internal ms_processors(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_processors_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_processors obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hides the base swigRelease with the same ownership hand-off, returning this class's typed
  /// handle.
  /// </summary>
  internal new static HandleRef swigRelease(ms_processors obj) {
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
  /// As in ms_processoroptions, the derived delete runs first and base.Dispose then sees
  /// swigCMemOwn already false.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_processors(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Both arguments go straight to the native constructor, and the new object is owned.
  /// </summary>
  public ms_processors(bool checkLinuxHT, int unused) : this(msparserPINVOKE.new_ms_processors__SWIG_0(checkLinuxHT, unused), true) {
  }

  public ms_processors(ms_processors src) : this(msparserPINVOKE.new_ms_processors__SWIG_1(ms_processors.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_processors right) {
    msparserPINVOKE.ms_processors_copyFrom(swigCPtr, ms_processors.getCPtr(right));
  }

  public int getNumOnSystem() {
    int ret = msparserPINVOKE.ms_processors_getNumOnSystem(swigCPtr);
    return ret;
  }

  public int getNumAvailableToProcess() {
    int ret = msparserPINVOKE.ms_processors_getNumAvailableToProcess(swigCPtr);
    return ret;
  }

  public bool isProcessAffinitySupported() {
    bool ret = msparserPINVOKE.ms_processors_isProcessAffinitySupported(swigCPtr);
    return ret;
  }

  public bool isUseProcessesNotThreads() {
    bool ret = msparserPINVOKE.ms_processors_isUseProcessesNotThreads(swigCPtr);
    return ret;
  }

  public ulong getWhichAvailableForMascot() {
    ulong ret = msparserPINVOKE.ms_processors_getWhichAvailableForMascot(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns a new owned vectori wrapper on each call, so the caller must dispose it; the other
  /// form returns a plain ulong by value.
  /// </summary>
  public vectori getWhichAvailableForMascot2() {
    vectori ret = new vectori(msparserPINVOKE.ms_processors_getWhichAvailableForMascot2(swigCPtr), true);
    return ret;
  }

  public bool isLogicalCPUAvailableForMascot(int cpu) {
    bool ret = msparserPINVOKE.ms_processors_isLogicalCPUAvailableForMascot(swigCPtr, cpu);
    return ret;
  }

  public int getNumProcessorGroups() {
    int ret = msparserPINVOKE.ms_processors_getNumProcessorGroups(swigCPtr);
    return ret;
  }

  public int getNumPhysicalOnSystem() {
    int ret = msparserPINVOKE.ms_processors_getNumPhysicalOnSystem(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast directly to HYPERTHREADING, so 0 gives HT_NOT_CAPABLE, 2 gives
  /// HT_DISABLED and 4 gives HT_CANNOT_DETECT. A value outside 0 to 4 casts without error and
  /// matches no named member.
  /// </summary>
  public ms_processors.HYPERTHREADING getHyperThreadingState() {
    ms_processors.HYPERTHREADING ret = (ms_processors.HYPERTHREADING)msparserPINVOKE.ms_processors_getHyperThreadingState(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The overloads with and without packageID call separate native functions; the managed side
  /// supplies no default.
  /// </summary>
  public int getNumLogicalPerPhysical(int packageID) {
    int ret = msparserPINVOKE.ms_processors_getNumLogicalPerPhysical__SWIG_0(swigCPtr, packageID);
    return ret;
  }

  public int getNumLogicalPerPhysical() {
    int ret = msparserPINVOKE.ms_processors_getNumLogicalPerPhysical__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumCores(int packageID) {
    int ret = msparserPINVOKE.ms_processors_getNumCores__SWIG_0(swigCPtr, packageID);
    return ret;
  }

  public int getNumCores() {
    int ret = msparserPINVOKE.ms_processors_getNumCores__SWIG_1(swigCPtr);
    return ret;
  }

  public int getPhysicalFromLogical(int cpu) {
    int ret = msparserPINVOKE.ms_processors_getPhysicalFromLogical(swigCPtr, cpu);
    return ret;
  }

  public string getProcessorName() {
    string ret = msparserPINVOKE.ms_processors_getProcessorName(swigCPtr);
    return ret;
  }

  public string getMultithreadedName() {
    string ret = msparserPINVOKE.ms_processors_getMultithreadedName(swigCPtr);
    return ret;
  }

  public ulong getHyperThreadedCPUsMask() {
    ulong ret = msparserPINVOKE.ms_processors_getHyperThreadedCPUsMask(swigCPtr);
    return ret;
  }

  public bool isPrimaryLogicalProcessor(int cpu) {
    bool ret = msparserPINVOKE.ms_processors_isPrimaryLogicalProcessor(swigCPtr, cpu);
    return ret;
  }

  public bool isThreadedLogicalProcessor(int cpu) {
    bool ret = msparserPINVOKE.ms_processors_isThreadedLogicalProcessor(swigCPtr, cpu);
    return ret;
  }

  public int getCoreFromLogical(int cpu) {
    int ret = msparserPINVOKE.ms_processors_getCoreFromLogical(swigCPtr, cpu);
    return ret;
  }

  public int getHT_IDFromLogical(int cpu) {
    int ret = msparserPINVOKE.ms_processors_getHT_IDFromLogical(swigCPtr, cpu);
    return ret;
  }

  /// <summary>
  /// Both license arguments reach the native calculation unchanged, and the result is computed
  /// entirely there.
  /// </summary>
  public int getAutoDetectNumThreads(int numLicensed, int numCoresPerCpuLicense) {
    int ret = msparserPINVOKE.ms_processors_getAutoDetectNumThreads(swigCPtr, numLicensed, numCoresPerCpuLicense);
    return ret;
  }

  /// <summary>
  /// The two overloads take different list types, an opaque pointer wrapper or a vectori. Both
  /// rethrow a pending native exception after the call.
  /// </summary>
  public bool setProcessAffinity(SWIGTYPE_p_std__vectorT_unsigned_int_t vecCpu) {
    bool ret = msparserPINVOKE.ms_processors_setProcessAffinity__SWIG_0(swigCPtr, SWIGTYPE_p_std__vectorT_unsigned_int_t.getCPtr(vecCpu));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool setProcessAffinity(vectori vecCpu) {
    bool ret = msparserPINVOKE.ms_processors_setProcessAffinity__SWIG_1(swigCPtr, vectori.getCPtr(vecCpu));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool setThreadAffinity(int logicalCpu) {
    bool ret = msparserPINVOKE.ms_processors_setThreadAffinity(swigCPtr, logicalCpu);
    return ret;
  }

  /// <summary>
  /// Read once from native code when the class's static fields are initialised, then fixed for the
  /// rest of the process.
  /// </summary>
  public readonly static int DEPRECATED_MAX_CORES_PER_LICENSE = msparserPINVOKE.ms_processors_DEPRECATED_MAX_CORES_PER_LICENSE_get();

  /// <summary>
  /// Members take the implicit values 0 to 4 in declaration order. Reordering them would change how
  /// native results cast in getHyperThreadingState.
  /// </summary>
  public enum HYPERTHREADING {
    HT_NOT_CAPABLE,
    HT_ENABLED,
    HT_DISABLED,
    HT_SUPPORTED_NOT_ENABLED,
    HT_CANNOT_DETECT
  }
}

}

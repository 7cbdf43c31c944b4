/*
 * Wraps native parser objects in C# classes: a logger that buffers messages, a list of named
 * custom properties, cluster settings built on that list, and a computer address. Each wrapper
 * holds a HandleRef to its native object and sends every call through msparserPINVOKE. A
 * swigCMemOwn flag decides whether Dispose or the finalizer deletes the native object. A derived
 * wrapper keeps its own pointer, while its base gets an upcast pointer, and each Dispose level
 * zeroes its own handle. Some calls then check for an exception left pending by the native side
 * and rethrow it in .NET.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Logger wrapper whose native side collects the messages it receives until flush hands them back.
/// </summary>
public class ms_buffer_logger : ms_logger {
  /// <summary>
  /// Pointer to the native object as this class; the base class holds the upcast pointer to the
  /// same object. The HandleRef keeps this wrapper reachable while a native call is running.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base is given the pointer converted by ms_buffer_logger_SWIGUpcast, and this class stores
  /// the raw cPtr, so each level calls native code with a pointer of its own type.
  /// </summary>
  internal ms_buffer_logger(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_buffer_logger_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper becomes a zero handle, so native code receives a null pointer instead of the
  /// call failing in C#.
  /// </summary>
  internal static HandleRef getCPtr(ms_buffer_logger obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller, for native code that will delete it. It
  /// throws if this wrapper does not own the object. The pointer is read before Dispose, because
  /// Dispose zeroes swigCPtr. The flag is cleared first, so Dispose drops the handle without
  /// deleting the object.
  /// </summary>
  internal static HandleRef swigRelease(ms_buffer_logger obj) {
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
  /// Runs under a lock on this object, so two threads cannot both delete the object. The flag is
  /// cleared before the delete, and the handle is then zeroed, so a second call does nothing here.
  /// base.Dispose then releases the base class's own handle.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_buffer_logger(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates and owns a new native logger. colsToOutput is passed unchanged to the native
  /// constructor.
  /// </summary>
  public ms_buffer_logger(uint colsToOutput) : this(msparserPINVOKE.new_ms_buffer_logger__SWIG_0(colsToOutput), true) {
  }

  /// <summary>
  /// Creates and owns a native logger through the constructor that takes no arguments.
  /// </summary>
  public ms_buffer_logger() : this(msparserPINVOKE.new_ms_buffer_logger__SWIG_1(), true) {
  }

  /// <summary>
  /// Returns the buffered lines as a VectorString that owns the returned native vector (true), so
  /// disposing it frees that vector.
  /// </summary>
  public VectorString flush() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_buffer_logger_flush(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Forwards one message, with its context id, to the native logger. Enum values are passed as
  /// their int values.
  /// </summary>
  public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    msparserPINVOKE.ms_buffer_logger_onLogMessage__SWIG_0(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
    // A native failure during the call is stored rather than thrown across the boundary; this
    // check rethrows it here as a .NET exception.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same as the overload above without lContextId, which maps to a separate native entry point.
  /// </summary>
  public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
    msparserPINVOKE.ms_buffer_logger_onLogMessage__SWIG_1(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Root wrapper for a native list of properties. Each entry has a name, a value and a delimiter and
/// is reached by name or by index.
/// </summary>
public class ms_customproperty : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object. It is protected so that subclass Dispose
  /// and swigRelease can clear it.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_customproperty(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_customproperty obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_customproperty obj) {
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
  /// If Dispose was never called, the finalizer still deletes an owned native object.
  /// </summary>
  ~ms_customproperty() {
    Dispose(false);
  }

  /// <summary>
  /// Once the native object is freed, the finalizer has nothing left to do, so it is suppressed.
  /// </summary>
  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Last level of the Dispose chain. It has no base to call, and subclasses call it after
  /// releasing their own handle.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_customproperty(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Creates an empty native property list owned by this wrapper.
  /// </summary>
  public ms_customproperty() : this(msparserPINVOKE.new_ms_customproperty(), true) {
  }

  public void defaultValues() {
    msparserPINVOKE.ms_customproperty_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Copies the native contents of src into this object. A null src is passed as a zero pointer.
  /// </summary>
  public void copyFrom(ms_customproperty src) {
    msparserPINVOKE.ms_customproperty_copyFrom(swigCPtr, ms_customproperty.getCPtr(src));
  }

  public int getNumberOfProperties() {
    int ret = msparserPINVOKE.ms_customproperty_getNumberOfProperties(swigCPtr);
    return ret;
  }

  public string getPropertyName(int index) {
    string ret = msparserPINVOKE.ms_customproperty_getPropertyName(swigCPtr, index);
    return ret;
  }

  public void setPropertyName(int index, string name) {
    msparserPINVOKE.ms_customproperty_setPropertyName(swigCPtr, index, name);
  }

  /// <summary>
  /// Searches by exact name starting at index startFrom and returns an int index. The overload
  /// below takes no start position and uses a separate native entry point.
  /// </summary>
  public int findProperty(string name, int startFrom) {
    int ret = msparserPINVOKE.ms_customproperty_findProperty__SWIG_0(swigCPtr, name, startFrom);
    return ret;
  }

  public int findProperty(string name) {
    int ret = msparserPINVOKE.ms_customproperty_findProperty__SWIG_1(swigCPtr, name);
    return ret;
  }

  /// <summary>
  /// Like findProperty, but matches names that begin with nameBeginning.
  /// </summary>
  public int findPropertyBeginning(string nameBeginning, int startFrom) {
    int ret = msparserPINVOKE.ms_customproperty_findPropertyBeginning__SWIG_0(swigCPtr, nameBeginning, startFrom);
    return ret;
  }

  public int findPropertyBeginning(string nameBeginning) {
    int ret = msparserPINVOKE.ms_customproperty_findPropertyBeginning__SWIG_1(swigCPtr, nameBeginning);
    return ret;
  }

  public string getPropValStringByName(string name) {
    string ret = msparserPINVOKE.ms_customproperty_getPropValStringByName(swigCPtr, name);
    return ret;
  }

  public string getPropValStringByNumber(int index) {
    string ret = msparserPINVOKE.ms_customproperty_getPropValStringByNumber(swigCPtr, index);
    return ret;
  }

  public string getDelimiterByNumber(int index) {
    string ret = msparserPINVOKE.ms_customproperty_getDelimiterByNumber(swigCPtr, index);
    return ret;
  }

  /// <summary>
  /// bFirstPlace selects the native overload that takes a placement flag. The overload without it
  /// calls a separate entry point.
  /// </summary>
  public void appendProperty(string name, string value, string delimiter, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_appendProperty__SWIG_0(swigCPtr, name, value, delimiter, bFirstPlace);
  }

  public void appendProperty(string name, string value, string delimiter) {
    msparserPINVOKE.ms_customproperty_appendProperty__SWIG_1(swigCPtr, name, value, delimiter);
  }

  public void appendText(string line, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_appendText__SWIG_0(swigCPtr, line, bFirstPlace);
  }

  public void appendText(string line) {
    msparserPINVOKE.ms_customproperty_appendText__SWIG_1(swigCPtr, line);
  }

  /// <summary>
  /// The typed setters below follow the same pattern. The value is sent as a string, char, int,
  /// long, bool or double, and each has a version with and a version without bFirstPlace.
  /// </summary>
  public void setPropValStringByName(string name, string value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValStringByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValStringByName(string name, string value) {
    msparserPINVOKE.ms_customproperty_setPropValStringByName__SWIG_1(swigCPtr, name, value);
  }

  public void setPropValCharByName(string name, char value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValCharByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValCharByName(string name, char value) {
    msparserPINVOKE.ms_customproperty_setPropValCharByName__SWIG_1(swigCPtr, name, value);
  }

  public void setPropValIntByName(string name, int value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValIntByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValIntByName(string name, int value) {
    msparserPINVOKE.ms_customproperty_setPropValIntByName__SWIG_1(swigCPtr, name, value);
  }

  public void setPropValInt64ByName(string name, long value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValInt64ByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValInt64ByName(string name, long value) {
    msparserPINVOKE.ms_customproperty_setPropValInt64ByName__SWIG_1(swigCPtr, name, value);
  }

  public void setPropValBoolByName(string name, bool value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValBoolByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValBoolByName(string name, bool value) {
    msparserPINVOKE.ms_customproperty_setPropValBoolByName__SWIG_1(swigCPtr, name, value);
  }

  public void setPropValFloatByName(string name, double value, bool bFirstPlace) {
    msparserPINVOKE.ms_customproperty_setPropValFloatByName__SWIG_0(swigCPtr, name, value, bFirstPlace);
  }

  public void setPropValFloatByName(string name, double value) {
    msparserPINVOKE.ms_customproperty_setPropValFloatByName__SWIG_1(swigCPtr, name, value);
  }

  /// <summary>
  /// Sets a value by index instead of by name, and has no placement flag.
  /// </summary>
  public void setPropValStringByNumber(int index, string value) {
    msparserPINVOKE.ms_customproperty_setPropValStringByNumber(swigCPtr, index, value);
  }

  /// <summary>
  /// Default delimiter kept by the native object. The delimiter passed to appendProperty is given
  /// separately for each entry.
  /// </summary>
  public string getDefaultDelimiter() {
    string ret = msparserPINVOKE.ms_customproperty_getDefaultDelimiter(swigCPtr);
    return ret;
  }

  public void setDefaultDelimiter(string delim) {
    msparserPINVOKE.ms_customproperty_setDefaultDelimiter(swigCPtr, delim);
  }

  /// <summary>
  /// The deletions work by exact name, by name prefix, by an entry group chosen natively
  /// (delNonEmpty) or by index.
  /// </summary>
  public void delProp(string name) {
    msparserPINVOKE.ms_customproperty_delProp(swigCPtr, name);
  }

  public void delPropStart(string nameBeginning) {
    msparserPINVOKE.ms_customproperty_delPropStart(swigCPtr, nameBeginning);
  }

  public void delNonEmpty() {
    msparserPINVOKE.ms_customproperty_delNonEmpty(swigCPtr);
  }

  public void delPropByNumber(int index) {
    msparserPINVOKE.ms_customproperty_delPropByNumber(swigCPtr, index);
  }

  /// <summary>
  /// Returns the native bool result. The overload without a delimiter uses a separate native entry
  /// point.
  /// </summary>
  public bool uncommentProp(int index, string delimeter) {
    bool ret = msparserPINVOKE.ms_customproperty_uncommentProp__SWIG_0(swigCPtr, index, delimeter);
    return ret;
  }

  public bool uncommentProp(int index) {
    bool ret = msparserPINVOKE.ms_customproperty_uncommentProp__SWIG_1(swigCPtr, index);
    return ret;
  }

  public string getPreceedingComments() {
    string ret = msparserPINVOKE.ms_customproperty_getPreceedingComments(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike the other setters in this class, this one checks for a pending native exception and
  /// rethrows it after the call.
  /// </summary>
  public void setPreceedingComments(string comments) {
    msparserPINVOKE.ms_customproperty_setPreceedingComments(swigCPtr, comments);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Cluster settings stored as a property list. The base class holds the upcast pointer, so the
/// inherited name and value methods act on the same native object.
/// </summary>
public class ms_clusterparams : ms_customproperty {
  /// <summary>
  /// This class's own pointer, separate from the base's private swigCPtr. Both are zeroed during
  /// Dispose.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base is given the pointer converted by ms_clusterparams_SWIGUpcast, and this class keeps
  /// the raw pointer for ms_clusterparams_* calls.
  /// </summary>
  internal ms_clusterparams(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_clusterparams_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_clusterparams obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_clusterparams obj) {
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
  /// Example: for an owned object, this level clears swigCMemOwn, deletes the object through
  /// delete_ms_clusterparams and zeroes its own handle. base.Dispose then finds its handle non-zero
  /// but the flag false, so it only zeroes that handle, and the object is deleted once.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_clusterparams(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_clusterparams() : this(msparserPINVOKE.new_ms_clusterparams__SWIG_0(), true) {
  }

  /// <summary>
  /// Copy constructor. After the native copy, a pending native exception is rethrown before the new
  /// object is used.
  /// </summary>
  public ms_clusterparams(ms_clusterparams src) : this(msparserPINVOKE.new_ms_clusterparams__SWIG_1(ms_clusterparams.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Declared without override, so a call made through an ms_customproperty reference runs the base
  /// version, not this one.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_clusterparams_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Overloads the base copyFrom by parameter type. A null right is passed as a zero pointer.
  /// </summary>
  public void copyFrom(ms_clusterparams right) {
    msparserPINVOKE.ms_clusterparams_copyFrom(swigCPtr, ms_clusterparams.getCPtr(right));
  }

  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_clusterparams_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_clusterparams_setSectionAvailable(swigCPtr, value);
  }

  public bool isEnabled() {
    bool ret = msparserPINVOKE.ms_clusterparams_isEnabled(swigCPtr);
    return ret;
  }

  public void setEnabled(bool flag) {
    msparserPINVOKE.ms_clusterparams_setEnabled(swigCPtr, flag);
  }

  /// <summary>
  /// A zero pointer gives null. Otherwise the wrapper is created with cMemoryOwn false, so
  /// disposing it never deletes the native address.
  /// </summary>
  public ms_computeraddress getMasterComputer() {
    IntPtr cPtr = msparserPINVOKE.ms_clusterparams_getMasterComputer(swigCPtr);
    ms_computeraddress ret = (cPtr == IntPtr.Zero) ? null : new ms_computeraddress(cPtr, false);
    return ret;
  }

  public void setMasterComputer(ms_computeraddress value) {
    msparserPINVOKE.ms_clusterparams_setMasterComputer(swigCPtr, ms_computeraddress.getCPtr(value));
  }

  /// <summary>
  /// The native int is cast straight to OPERATING_SYS, and the setter sends (int)value back.
  /// </summary>
  public OPERATING_SYS getDefaultNodeOS() {
    OPERATING_SYS ret = (OPERATING_SYS)msparserPINVOKE.ms_clusterparams_getDefaultNodeOS(swigCPtr);
    return ret;
  }

  public void setDefaultNodeOS(OPERATING_SYS value) {
    msparserPINVOKE.ms_clusterparams_setDefaultNodeOS(swigCPtr, (int)value);
  }

  public string getDefaultNodeHomeDir() {
    string ret = msparserPINVOKE.ms_clusterparams_getDefaultNodeHomeDir(swigCPtr);
    return ret;
  }

  public void setDefaultNodeHomeDir(string str) {
    msparserPINVOKE.ms_clusterparams_setDefaultNodeHomeDir(swigCPtr, str);
  }

  public int getDefaultPort() {
    int ret = msparserPINVOKE.ms_clusterparams_getDefaultPort(swigCPtr);
    return ret;
  }

  public void setDefaultPort(int value) {
    msparserPINVOKE.ms_clusterparams_setDefaultPort(swigCPtr, value);
  }

  public string getDefaultNodeHomeDirFromMaster() {
    string ret = msparserPINVOKE.ms_clusterparams_getDefaultNodeHomeDirFromMaster(swigCPtr);
    return ret;
  }

  public void setDefaultNodeHomeDirFromMaster(string str) {
    msparserPINVOKE.ms_clusterparams_setDefaultNodeHomeDirFromMaster(swigCPtr, str);
  }

  public string getMascotNodeScript() {
    string ret = msparserPINVOKE.ms_clusterparams_getMascotNodeScript(swigCPtr);
    return ret;
  }

  public void setMascotNodeScript(string str) {
    msparserPINVOKE.ms_clusterparams_setMascotNodeScript(swigCPtr, str);
  }

  public string getMascotNodeRebootScript() {
    string ret = msparserPINVOKE.ms_clusterparams_getMascotNodeRebootScript(swigCPtr);
    return ret;
  }

  public void setMascotNodeRebootScript(string str) {
    msparserPINVOKE.ms_clusterparams_setMascotNodeRebootScript(swigCPtr, str);
  }

  /// <summary>
  /// Sub-clusters form an indexed list. appendSubCluster adds an id and CPU limit, which
  /// getSubClusterID and getSubClusterMaxCPU read back by index, and clearSubClusters empties the
  /// list.
  /// </summary>
  public int getNumberOfSubClusters() {
    int ret = msparserPINVOKE.ms_clusterparams_getNumberOfSubClusters(swigCPtr);
    return ret;
  }

  public void clearSubClusters() {
    msparserPINVOKE.ms_clusterparams_clearSubClusters(swigCPtr);
  }

  public int getSubClusterID(int index) {
    int ret = msparserPINVOKE.ms_clusterparams_getSubClusterID(swigCPtr, index);
    return ret;
  }

  public int getSubClusterMaxCPU(int index) {
    int ret = msparserPINVOKE.ms_clusterparams_getSubClusterMaxCPU(swigCPtr, index);
    return ret;
  }

  public void appendSubCluster(int id, int maxCPUs) {
    msparserPINVOKE.ms_clusterparams_appendSubCluster(swigCPtr, id, maxCPUs);
  }

  public int getThisSubClusterID() {
    int ret = msparserPINVOKE.ms_clusterparams_getThisSubClusterID(swigCPtr);
    return ret;
  }

  public void setThisSubClusterID(int id) {
    msparserPINVOKE.ms_clusterparams_setThisSubClusterID(swigCPtr, id);
  }

  public int getIPCTimeout() {
    int ret = msparserPINVOKE.ms_clusterparams_getIPCTimeout(swigCPtr);
    return ret;
  }

  public void setIPCTimeout(int value) {
    msparserPINVOKE.ms_clusterparams_setIPCTimeout(swigCPtr, value);
  }

  public int getIPCLogging() {
    int ret = msparserPINVOKE.ms_clusterparams_getIPCLogging(swigCPtr);
    return ret;
  }

  public void setIPCLogging(int value) {
    msparserPINVOKE.ms_clusterparams_setIPCLogging(swigCPtr, value);
  }

  public string getIPCLogfile() {
    string ret = msparserPINVOKE.ms_clusterparams_getIPCLogfile(swigCPtr);
    return ret;
  }

  public void setIPCLogfile(string str) {
    msparserPINVOKE.ms_clusterparams_setIPCLogfile(swigCPtr, str);
  }

  public int getCheckNodesAliveFreq() {
    int ret = msparserPINVOKE.ms_clusterparams_getCheckNodesAliveFreq(swigCPtr);
    return ret;
  }

  public void setCheckNodesAliveFreq(int value) {
    msparserPINVOKE.ms_clusterparams_setCheckNodesAliveFreq(swigCPtr, value);
  }

  public int getSecsToWaitForNodeAtStartup() {
    int ret = msparserPINVOKE.ms_clusterparams_getSecsToWaitForNodeAtStartup(swigCPtr);
    return ret;
  }

  public void setSecsToWaitForNodeAtStartup(int value) {
    msparserPINVOKE.ms_clusterparams_setSecsToWaitForNodeAtStartup(swigCPtr, value);
  }

  public string getNodeSequenceDatabaseDir() {
    string ret = msparserPINVOKE.ms_clusterparams_getNodeSequenceDatabaseDir(swigCPtr);
    return ret;
  }

  public void setNodeSequenceDatabaseDir(string str) {
    msparserPINVOKE.ms_clusterparams_setNodeSequenceDatabaseDir(swigCPtr, str);
  }

  /// <summary>
  /// Read once from native code when the class is initialized, and not read again afterwards.
  /// </summary>
  public readonly static int NUM_PROCESSORS_AUTO_DETECT = msparserPINVOKE.ms_clusterparams_NUM_PROCESSORS_AUTO_DETECT_get();
}

}
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps a native computer address: an inet address, a host name and a port.
/// </summary>
public class ms_computeraddress : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object. Wrappers returned by getMasterComputer
  /// are created with this false.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_computeraddress(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_computeraddress obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_computeraddress obj) {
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
  /// If Dispose was never called, the finalizer deletes the native object when this wrapper owns
  /// it.
  /// </summary>
  ~ms_computeraddress() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Locks, deletes the object only if it is owned, and then zeroes the handle, so repeated calls
  /// do nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_computeraddress(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_computeraddress() : this(msparserPINVOKE.new_ms_computeraddress__SWIG_0(), true) {
  }

  /// <summary>
  /// Copy constructor. A null src is passed as a zero pointer, and a pending native exception is
  /// rethrown after construction.
  /// </summary>
  public ms_computeraddress(ms_computeraddress src) : this(msparserPINVOKE.new_ms_computeraddress__SWIG_1(ms_computeraddress.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_computeraddress_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_computeraddress right) {
    msparserPINVOKE.ms_computeraddress_copyFrom(swigCPtr, ms_computeraddress.getCPtr(right));
  }

  public string getInetAddress() {
    string ret = msparserPINVOKE.ms_computeraddress_getInetAddress(swigCPtr);
    return ret;
  }

  public void setInetAddress(string address) {
    msparserPINVOKE.ms_computeraddress_setInetAddress(swigCPtr, address);
  }

  public string getHostName() {
    string ret = msparserPINVOKE.ms_computeraddress_getHostName(swigCPtr);
    return ret;
  }

  public void setHostName(string name) {
    msparserPINVOKE.ms_computeraddress_setHostName(swigCPtr, name);
  }

  /// <summary>
  /// The port is an unsigned value in both directions, unlike the int getDefaultPort in
  /// ms_clusterparams.
  /// </summary>
  public uint getPort() {
    uint ret = msparserPINVOKE.ms_computeraddress_getPort(swigCPtr);
    return ret;
  }

  public void setPort(uint value) {
    msparserPINVOKE.ms_computeraddress_setPort(swigCPtr, value);
  }

}

}

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps one native task object. swigCMemOwn decides whether this wrapper deletes that object. When
/// it is false, the memory belongs elsewhere and Dispose only drops the handle.
/// </summary>
public class ms_security_task : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  /// <summary>
  /// With cMemoryOwn true, this wrapper must delete cPtr exactly once, either in Dispose or in the
  /// finalizer.
  /// </summary>
  internal ms_security_task(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle. The native call then receives a null pointer; no managed
  /// exception is raised here.
  /// </summary>
  internal static HandleRef getCPtr(ms_security_task obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose, so
  /// Dispose leaves the object alive and only zeroes this wrapper's handle. After that, the
  /// returned handle is the only way to reach the object. Throws when this wrapper does not own the
  /// memory.
  /// </summary>
  internal static HandleRef swigRelease(ms_security_task obj) {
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
  /// Frees the native object if Dispose was never called. It runs the same cleanup path as Dispose.
  /// </summary>
  ~ms_security_task() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    // After an explicit dispose, the finalizer has nothing left to do, so it is suppressed.
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// lock(this) keeps an explicit Dispose and the finalizer from both deleting. Resetting the
  /// handle to zero turns every later call into a no-op, so disposing twice is harmless.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete call, so a repeat entry cannot delete the object
          // again.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_security_task(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_security_task() : this(msparserPINVOKE.new_ms_security_task__SWIG_0(), true) {
  }

  public ms_security_task(ms_security_task src) : this(msparserPINVOKE.new_ms_security_task__SWIG_1(ms_security_task.getCPtr(src)), true) {
    // A native error is parked as a pending exception rather than crossing the native boundary.
    // This check rethrows it as a managed exception. Calls followed by this check can throw. Calls
    // without it return only what the native side reports.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getID() {
    int ret = msparserPINVOKE.ms_security_task_getID(swigCPtr);
    return ret;
  }

  public void setID(int id) {
    msparserPINVOKE.ms_security_task_setID(swigCPtr, id);
  }

  public string getConstantName() {
    string ret = msparserPINVOKE.ms_security_task_getConstantName(swigCPtr);
    return ret;
  }

  public void setConstantName(string value) {
    msparserPINVOKE.ms_security_task_setConstantName(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getNotes() {
    string ret = msparserPINVOKE.ms_security_task_getNotes(swigCPtr);
    return ret;
  }

  public void setNotes(string value) {
    msparserPINVOKE.ms_security_task_setNotes(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getDescription() {
    string ret = msparserPINVOKE.ms_security_task_getDescription(swigCPtr);
    return ret;
  }

  public void setDescription(string value) {
    msparserPINVOKE.ms_security_task_setDescription(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The native int is cast straight to paramType, so the enum numbers must stay in step with the
  /// native side. An unlisted number gives an unnamed enum value, not an error.
  /// </summary>
  public ms_security_task.paramType getType() {
    ms_security_task.paramType ret = (ms_security_task.paramType)msparserPINVOKE.ms_security_task_getType(swigCPtr);
    return ret;
  }

  public void setType(ms_security_task.paramType value) {
    msparserPINVOKE.ms_security_task_setType(swigCPtr, (int)value);
  }

  public void clearParams() {
    msparserPINVOKE.ms_security_task_clearParams(swigCPtr);
  }

  public void setParams(string value) {
    msparserPINVOKE.ms_security_task_setParams(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Long parameters travel as a 32-bit int in this layer.
  /// </summary>
  public bool addLongParam(int value) {
    bool ret = msparserPINVOKE.ms_security_task_addLongParam(swigCPtr, value);
    return ret;
  }

  public bool addDoubleParam(double value) {
    bool ret = msparserPINVOKE.ms_security_task_addDoubleParam(swigCPtr, value);
    return ret;
  }

  public bool addStringParam(string value) {
    bool ret = msparserPINVOKE.ms_security_task_addStringParam(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectorl getLongParams() {
    // The returned vector owns its native storage and frees it when disposed.
    vectorl ret = new vectorl(msparserPINVOKE.ms_security_task_getLongParams(swigCPtr), true);
    return ret;
  }

  public vectord getDoubleParams() {
    vectord ret = new vectord(msparserPINVOKE.ms_security_task_getDoubleParams(swigCPtr), true);
    return ret;
  }

  public VectorString getStringParams() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_security_task_getStringParams(swigCPtr), true);
    return ret;
  }

  public string getAllParamsAsString() {
    string ret = msparserPINVOKE.ms_security_task_getAllParamsAsString(swigCPtr);
    return ret;
  }

  public bool isPermitted() {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted(swigCPtr);
    return ret;
  }

  public bool isPermitted_long(int value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_long(swigCPtr, value);
    return ret;
  }

  public bool isPermitted_double(double value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_double(swigCPtr, value);
    return ret;
  }

  public bool isPermitted_string(string value) {
    bool ret = msparserPINVOKE.ms_security_task_isPermitted_string(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Values cross to native code as plain ints (see setType). Renumbering a member changes which
  /// native type it selects.
  /// </summary>
  public enum paramType {
    TYPE_BOOL = 0,
    TYPE_EQ_LONG = 1,
    TYPE_LTE_LONG = 2,
    TYPE_GTE_LONG = 3,
    TYPE_LONG_ARRAY = 4,
    TYPE_EQ_DOUBLE = 5,
    TYPE_LTE_DOUBLE = 6,
    TYPE_GTE_DOUBLE = 7,
    TYPE_DOUBLE_ARRAY = 8,
    TYPE_EQ_STRING = 9,
    TYPE_STRING_ARRAY = 10,
    TYPE_USERS_ARRAY = 11,
    TYPE_ALL_USERS_ARRAY = 12
  }

}

/// <summary>
/// Inherits swigCMemOwn from ms_errors rather than declaring its own. The base receives the upcast
/// pointer, and this class keeps the original pointer for its own calls.
/// </summary>
public class ms_security_tasks : ms_errors {
  private HandleRef swigCPtr;

  internal ms_security_tasks(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_security_tasks_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_security_tasks obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_security_tasks obj) {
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
  /// Deletes through the derived delete call first and clears swigCMemOwn. By the time base.Dispose
  /// runs, the shared flag is already false.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_security_tasks(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_security_tasks() : this(msparserPINVOKE.new_ms_security_tasks__SWIG_0(), true) {
  }

  public ms_security_tasks(ms_security_tasks src) : this(msparserPINVOKE.new_ms_security_tasks__SWIG_1(ms_security_tasks.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_security_tasks(string filename) : this(msparserPINVOKE.new_ms_security_tasks__SWIG_2(filename), true) {
  }

  public bool loadFromFile(string filename) {
    bool ret = msparserPINVOKE.ms_security_tasks_loadFromFile(swigCPtr, filename);
    return ret;
  }

  public bool saveToFile(string filename) {
    bool ret = msparserPINVOKE.ms_security_tasks_saveToFile(swigCPtr, filename);
    return ret;
  }

  /// <summary>
  /// A null task reaches native code as a zero handle. Any error raised there is rethrown by the
  /// check below.
  /// </summary>
  public bool addTask(ms_security_task task) {
    bool ret = msparserPINVOKE.ms_security_tasks_addTask(swigCPtr, ms_security_task.getCPtr(task));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool removeTask(int taskID) {
    bool ret = msparserPINVOKE.ms_security_tasks_removeTask(swigCPtr, taskID);
    return ret;
  }

  public void removeAllTasks() {
    msparserPINVOKE.ms_security_tasks_removeAllTasks(swigCPtr);
  }

  /// <summary>
  /// TASKID members can be passed here after a cast to int.
  /// </summary>
  public bool isPermitted(int taskID) {
    bool ret = msparserPINVOKE.ms_security_tasks_isPermitted(swigCPtr, taskID);
    return ret;
  }

  public bool isPermitted_long(int taskID, int value) {
    bool ret = msparserPINVOKE.ms_security_tasks_isPermitted_long(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_double(int taskID, double value) {
    bool ret = msparserPINVOKE.ms_security_tasks_isPermitted_double(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_string(int taskID, string value) {
    bool ret = msparserPINVOKE.ms_security_tasks_isPermitted_string(swigCPtr, taskID, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isFastaPermitted(string database) {
    bool ret = msparserPINVOKE.ms_security_tasks_isFastaPermitted(swigCPtr, database);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getNumberOfTasks() {
    int ret = msparserPINVOKE.ms_security_tasks_getNumberOfTasks(swigCPtr);
    return ret;
  }

  public ms_security_task getTask(int num) {
    // The returned wrapper owns its native object and deletes it when disposed. Dispose each
    // result once it is no longer needed.
    ms_security_task ret = new ms_security_task(msparserPINVOKE.ms_security_tasks_getTask(swigCPtr, num), true);
    return ret;
  }

  public ms_security_task getTaskFromID(int taskID) {
    ms_security_task ret = new ms_security_task(msparserPINVOKE.ms_security_tasks_getTaskFromID(swigCPtr, taskID), true);
    return ret;
  }

  public bool isTaskExists(int taskID) {
    bool ret = msparserPINVOKE.ms_security_tasks_isTaskExists(swigCPtr, taskID);
    return ret;
  }

  public bool updateTask(ms_security_task task) {
    bool ret = msparserPINVOKE.ms_security_tasks_updateTask(swigCPtr, ms_security_task.getCPtr(task));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// old is compared against this set. A null old is passed as a zero handle.
  /// </summary>
  public string getDiffsAsText(ms_security_tasks old) {
    string ret = msparserPINVOKE.ms_security_tasks_getDiffsAsText(swigCPtr, ms_security_tasks.getCPtr(old));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void updateAllUsersTasks(SWIGTYPE_p_std__setT_int_t allUsers) {
    msparserPINVOKE.ms_security_tasks_updateAllUsersTasks(swigCPtr, SWIGTYPE_p_std__setT_int_t.getCPtr(allUsers));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The numbers are not contiguous: 21, 28–29, 39–49, 56–59 and 61–99 are absent, and the
  /// MISECTASK group starts at 100. Renumbering a member changes which task the ID refers to.
  /// </summary>
  public enum TASKID {
    SECTASK_ALLOWPMF = 1,
    SECTASK_ALLOWMSMS = 2,
    SECTASK_ALLOWMSMSNOENZYME = 3,
    SECTASK_ALLOWPMFNOENZYME = 4,
    SECTASK_MAXCONCURRENTSEARCHES = 5,
    SECTASK_MAXJOBPRIORITY = 6,
    SECTASK_MAXQUERIES = 7,
    SECTASK_MAXEXECUTIONTIME = 8,
    SECTASK_ALLFASTA = 9,
    SECTASK_NAMEDFASTA = 10,
    SECTASK_MAXVARMODS = 11,
    SECTASK_MAXETVARMODS = 12,
    SECTASK_SEESEARCHINGROUP = 13,
    SECTASK_SEEALLSEARCHESWITHUSERID = 14,
    SECTASK_SEEOLDSEARCHES = 15,
    SECTASK_USEMSREVIEWEXE = 16,
    SECTASK_VIEWCONFIGUSINGMSSTATUS = 17,
    SECTASK_MODIFYOWNPROFILE = 18,
    SECTASK_DAEMONCLIENT = 19,
    SECTASK_DISTILLERCLIENT = 20,
    SECTASK_ALLOWSPOOFOTHERUSER = 22,
    SECTASK_INTEGRASYSTEMACCOUNT = 23,
    SECTASK_BIOTOOLSBATCH = 24,
    SECTASK_SPOOFNAMEDGROUPSONLY = 25,
    SECTASK_DOWNLOAD_DISTILLER_XML = 26,
    SECTASK_UPLOAD_DISTILLER_XML = 27,
    SECTASK_ADMINPAGES = 30,
    SECTASK_ACCESSDBSETUP = 31,
    SECTASK_USEMSSTATUSEXE = 32,
    SECTASK_MSSTATUSEXECLUSTER = 33,
    SECTASK_MSSTATUSEXERETRYDB = 34,
    SECTASK_KILLTASKINGROUP = 35,
    SECTASK_KILLALLTASK = 36,
    SECTASK_VIEWCONFIG = 37,
    SECTASK_EDITCONFIG = 38,
    SECTASK_MAXETACCESSIONS = 50,
    SECTASK_MAXNOENZQUERIES = 51,
    SECTASK_MAXFASTAFILES = 52,
    SECTASK_DENYQUANT = 53,
    SECTASK_DATAURLPROTOCOLS = 54,
    SECTASK_DATAURLMAXSIZE = 55,
    SECTASK_SEESEARCHINANYGROUP = 60,
    MISECTASK_ACCESS = 100,
    MISECTASK_PROTEINAPPROVAL = 101,
    MISECTASK_ADDIMPORTFILTER = 102,
    MISECTASK_ADMIN = 103,
    MISECTASK_ADDCUSTOMREPORT = 104,
    MISECTASK_DELETECUSTOMREPORT = 105,
    MISECTASK_ADDEXCLUSIONFILE = 106,
    MISECTASK_DELETEEXCLUSIONFILE = 107,
    MISECTASK_SENDNOTIFICATION = 108
  }

}

/// <summary>
/// Uses the same ownership layout as ms_security_tasks: an upcast pointer for ms_errors, its own
/// handle here, and a shared swigCMemOwn flag.
/// </summary>
public class ms_session : ms_errors {
  private HandleRef swigCPtr;

  internal ms_session(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_session_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_session obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_session obj) {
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
  /// The derived delete runs first. swigCMemOwn is false before base.Dispose is reached.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_session(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_session(string session_id) : this(msparserPINVOKE.new_ms_session__SWIG_0(session_id), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session() : this(msparserPINVOKE.new_ms_session__SWIG_1(), true) {
  }

  public ms_session(string userName, string userPassword) : this(msparserPINVOKE.new_ms_session__SWIG_2(userName, userPassword), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session(string userName, string connectionID, string database) : this(msparserPINVOKE.new_ms_session__SWIG_3(userName, connectionID, database), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_session(int timeout, string prefix) : this(msparserPINVOKE.new_ms_session__SWIG_4(timeout, prefix), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// A null src becomes a zero handle. A native error from copying it surfaces through the check
  /// below.
  /// </summary>
  public ms_session(ms_session src) : this(msparserPINVOKE.new_ms_session__SWIG_5(ms_session.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getID() {
    string ret = msparserPINVOKE.ms_session_getID(swigCPtr);
    return ret;
  }

  public int getUserID() {
    int ret = msparserPINVOKE.ms_session_getUserID(swigCPtr);
    return ret;
  }

  public string getUserName() {
    string ret = msparserPINVOKE.ms_session_getUserName(swigCPtr);
    return ret;
  }

  public string getFullUserName() {
    string ret = msparserPINVOKE.ms_session_getFullUserName(swigCPtr);
    return ret;
  }

  public string getEmailAddress() {
    string ret = msparserPINVOKE.ms_session_getEmailAddress(swigCPtr);
    return ret;
  }

  public bool isSecurityEnabled() {
    bool ret = msparserPINVOKE.ms_session_isSecurityEnabled(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Time values are carried as a 64-bit long, unlike the long parameters, which are int here.
  /// </summary>
  public long getLastAccessed() {
    long ret = msparserPINVOKE.ms_session_getLastAccessed(swigCPtr);
    return ret;
  }

  public long getTimeout() {
    long ret = msparserPINVOKE.ms_session_getTimeout(swigCPtr);
    return ret;
  }

  public string getIPAddress() {
    string ret = msparserPINVOKE.ms_session_getIPAddress(swigCPtr);
    return ret;
  }

  public ms_security_tasks getPermittedTasks() {
    // The wrapper owns its native tasks object and frees it on Dispose.
    ms_security_tasks ret = new ms_security_tasks(msparserPINVOKE.ms_session_getPermittedTasks(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// A null val is passed as a zero handle. The bool result is whatever the native call reports.
  /// </summary>
  public bool setPermittedTasks(ms_security_tasks val) {
    bool ret = msparserPINVOKE.ms_session_setPermittedTasks(swigCPtr, ms_security_tasks.getCPtr(val));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t getParams() {
    // The map type is opaque on the managed side. It can only be handed back to native calls. The
    // wrapper owns it and frees it on Dispose.
    SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t ret = new SWIGTYPE_p_std__mapT_std__string_std__string_std__lessT_std__string_t_t(msparserPINVOKE.ms_session_getParams(swigCPtr), true);
    return ret;
  }

  public bool isPermitted(int taskID) {
    bool ret = msparserPINVOKE.ms_session_isPermitted(swigCPtr, taskID);
    return ret;
  }

  public bool isPermitted_long(int taskID, int value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_long(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_double(int taskID, double value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_double(swigCPtr, taskID, value);
    return ret;
  }

  public bool isPermitted_string(int taskID, string value) {
    bool ret = msparserPINVOKE.ms_session_isPermitted_string(swigCPtr, taskID, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool isFastaPermitted(string database) {
    bool ret = msparserPINVOKE.ms_session_isFastaPermitted(swigCPtr, database);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool canResultsFileBeViewed(int userID) {
    bool ret = msparserPINVOKE.ms_session_canResultsFileBeViewed(swigCPtr, userID);
    return ret;
  }

  public bool saveStringParam(string name, string param) {
    bool ret = msparserPINVOKE.ms_session_saveStringParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveIntParam(string name, int param) {
    bool ret = msparserPINVOKE.ms_session_saveIntParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The name says long, but the value is an int in this layer. getLongParam(string) returns int to
  /// match.
  /// </summary>
  public bool saveLongParam(string name, int param) {
    bool ret = msparserPINVOKE.ms_session_saveLongParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveTimeParam(string name, long param) {
    bool ret = msparserPINVOKE.ms_session_saveTimeParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveDoubleParam(string name, double param) {
    bool ret = msparserPINVOKE.ms_session_saveDoubleParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveBoolParam(string name, bool param) {
    bool ret = msparserPINVOKE.ms_session_saveBoolParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getStringParam(string name) {
    string ret = msparserPINVOKE.ms_session_getStringParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Each getter type has two overloads. This one takes a native pointer wrapper instead of a ref
  /// int and returns the native bool result. The overload below returns the value itself.
  /// </summary>
  public bool getIntParam(string name, SWIGTYPE_p_int param) {
    bool ret = msparserPINVOKE.ms_session_getIntParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_int.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getIntParam(string name) {
    int ret = msparserPINVOKE.ms_session_getIntParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getLongParam(string name, SWIGTYPE_p_long param) {
    bool ret = msparserPINVOKE.ms_session_getLongParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_long.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getLongParam(string name) {
    int ret = msparserPINVOKE.ms_session_getLongParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// time_t goes through its own pointer wrapper. The direct overload returns a 64-bit long.
  /// </summary>
  public bool getTimeParam(string name, SWIGTYPE_p_time_t param) {
    bool ret = msparserPINVOKE.ms_session_getTimeParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_time_t.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public long getTimeParam(string name) {
    long ret = msparserPINVOKE.ms_session_getTimeParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool getDoubleParam(string name, SWIGTYPE_p_double param) {
    bool ret = msparserPINVOKE.ms_session_getDoubleParam__SWIG_0(swigCPtr, name, SWIGTYPE_p_double.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public double getDoubleParam(string name) {
    double ret = msparserPINVOKE.ms_session_getDoubleParam__SWIG_1(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Only the pointer-wrapper form exists for bool. There is no overload that returns the value
  /// directly.
  /// </summary>
  public bool getBoolParam(string name, SWIGTYPE_p_bool param) {
    bool ret = msparserPINVOKE.ms_session_getBoolParam(swigCPtr, name, SWIGTYPE_p_bool.getCPtr(param));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool clearParam(string name) {
    bool ret = msparserPINVOKE.ms_session_clearParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool destroy() {
    bool ret = msparserPINVOKE.ms_session_destroy(swigCPtr);
    return ret;
  }

  public bool isTimedOut() {
    bool ret = msparserPINVOKE.ms_session_isTimedOut(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to ms_user.usertype. An unlisted number becomes an unnamed
  /// enum value, not an error.
  /// </summary>
  public ms_user.usertype getUserType() {
    ms_user.usertype ret = (ms_user.usertype)msparserPINVOKE.ms_session_getUserType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A null sec is passed as a zero handle. Errors raised natively are rethrown by the check below.
  /// </summary>
  public bool update(ms_security sec) {
    bool ret = msparserPINVOKE.ms_session_update(swigCPtr, ms_security.getCPtr(sec));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectori getSpoofableUsers() {
    // The returned vector owns its native storage and frees it when disposed.
    vectori ret = new vectori(msparserPINVOKE.ms_session_getSpoofableUsers(swigCPtr), true);
    return ret;
  }

}

}

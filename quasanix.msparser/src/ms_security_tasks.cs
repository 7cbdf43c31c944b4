namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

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

}

/*
 * Wraps a native group record: an ID, a name, member user IDs, permitted security tasks and named
 * string parameters. Unlike the ms_errors-derived classes, it implements IDisposable itself. Its
 * finalizer calls Dispose(false), so an owned native object is deleted even if Dispose is never
 * called. Each member passes the handle to msparserPINVOKE. Setters and the parameter methods then
 * rethrow any native exception left pending, while the membership queries return native results
 * unchecked.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_group : IDisposable {
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper must delete the native object. swigRelease and Dispose clear it, so the
  /// delete happens at most once.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_group(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_group obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Reads the handle before Dispose zeroes it, then returns it to the new owner. The cleared flag
  /// stops Dispose from deleting the object being handed over.
  /// </summary>
  internal static HandleRef swigRelease(ms_group obj) {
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
  /// Runs only if Dispose() was never called, because Dispose suppresses finalization. It still
  /// deletes an owned native object.
  /// </summary>
  ~ms_group() {
    Dispose(false);
  }

  public void Dispose() {
    // Releases first, then suppresses the finalizer so the release is not repeated.
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    // The lock serialises concurrent Dispose calls. The zero-handle check and the cleared flag
    // make any later call do nothing.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_group(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public ms_group() : this(msparserPINVOKE.new_ms_group__SWIG_0(), true) {
  }

  /// <summary>
  /// A failure recorded by the native constructor is thrown here, once the wrapper already holds
  /// the returned pointer.
  /// </summary>
  public ms_group(int groupID, string groupName) : this(msparserPINVOKE.new_ms_group__SWIG_1(groupID, groupName), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_group(ms_group src) : this(msparserPINVOKE.new_ms_group__SWIG_2(ms_group.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The native result is passed straight through with no pending-exception check; deleteUser and
  /// isUserInGroup behave the same way.
  /// </summary>
  public bool addUser(int userID) {
    bool ret = msparserPINVOKE.ms_group_addUser(swigCPtr, userID);
    return ret;
  }

  public bool deleteUser(int userID) {
    bool ret = msparserPINVOKE.ms_group_deleteUser(swigCPtr, userID);
    return ret;
  }

  public bool isUserInGroup(int userID) {
    bool ret = msparserPINVOKE.ms_group_isUserInGroup(swigCPtr, userID);
    return ret;
  }

  /// <summary>
  /// Each of the three overloads calls its own native entry point. The returned vectori is marked
  /// as owner, so disposing it deletes that native list.
  /// </summary>
  public vectori getAllUserIDs(SWIGTYPE_p_void security, int voidSortby) {
    vectori ret = new vectori(msparserPINVOKE.ms_group_getAllUserIDs__SWIG_0(swigCPtr, SWIGTYPE_p_void.getCPtr(security), voidSortby), true);
    return ret;
  }

  public vectori getAllUserIDs(SWIGTYPE_p_void security) {
    vectori ret = new vectori(msparserPINVOKE.ms_group_getAllUserIDs__SWIG_1(swigCPtr, SWIGTYPE_p_void.getCPtr(security)), true);
    return ret;
  }

  public vectori getAllUserIDs() {
    vectori ret = new vectori(msparserPINVOKE.ms_group_getAllUserIDs__SWIG_2(swigCPtr), true);
    return ret;
  }

  public string getName() {
    string ret = msparserPINVOKE.ms_group_getName(swigCPtr);
    return ret;
  }

  public void setName(string newVal) {
    msparserPINVOKE.ms_group_setName(swigCPtr, newVal);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void addPermittedTask(ms_security_task task) {
    msparserPINVOKE.ms_group_addPermittedTask(swigCPtr, ms_security_task.getCPtr(task));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool removePermittedTask(int taskID) {
    bool ret = msparserPINVOKE.ms_group_removePermittedTask(swigCPtr, taskID);
    return ret;
  }

  public ms_security_tasks getPermittedTasks() {
    // The returned collection wrapper owns what native code handed back, and disposing it deletes
    // that object.
    ms_security_tasks ret = new ms_security_tasks(msparserPINVOKE.ms_group_getPermittedTasks(swigCPtr), true);
    return ret;
  }

  public void setPermittedTasks(ms_security_tasks tasks) {
    msparserPINVOKE.ms_group_setPermittedTasks(swigCPtr, ms_security_tasks.getCPtr(tasks));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getID() {
    int ret = msparserPINVOKE.ms_group_getID(swigCPtr);
    return ret;
  }

  public void setID(int newVal) {
    msparserPINVOKE.ms_group_setID(swigCPtr, newVal);
  }

  /// <summary>
  /// The pending check runs before the bool is returned, so a native failure arrives as an
  /// exception rather than as a result.
  /// </summary>
  public bool saveStringParam(string name, string param) {
    bool ret = msparserPINVOKE.ms_group_saveStringParam(swigCPtr, name, param);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getStringParam(string name) {
    string ret = msparserPINVOKE.ms_group_getStringParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool clearParam(string name) {
    bool ret = msparserPINVOKE.ms_group_clearParam(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Values are fixed explicitly from 1 to 6, so their numbers do not depend on declaration order.
  /// </summary>
  public enum systemids {
    GROUPID_GUESTS = 1,
    GROUPID_ADMINISTRATORS = 2,
    GROUPID_POWERUSERS = 3,
    GROUPID_DAEMONS = 4,
    GROUPID_INTEGRA_SYSTEM = 5,
    GROUPID_LAST = 6
  }

}

}

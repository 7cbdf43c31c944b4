/*
 * Wraps a native user-and-group management object. Methods pass the stored handle to
 * msparserPINVOKE along with plain strings, ids and enum values converted to int. Every method
 * that takes a string or a wrapper argument checks for a pending native error and rethrows it;
 * methods taking only ints, bools, enums or nothing return without that check. Returned users,
 * groups, tasks, options and vectors come back as new wrappers that own their native memory. The
 * class inherits ms_errors, which keeps its own upcast handle, and Dispose deletes the derived
 * object before handing over to the base.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
///  
/// ms_security — A set of methods to handle users and groups. If you are using Mascot Integra security, these 
/// methods will interact with the Integra database.
/// 
/// Use USERID_SORTBY_ID to sort the list by user ID, USERID_SORTBY_LOGINNAME to sort by login name and 
/// USERID_SORTBY_FULLNAME to sort by full name.
///    
/// </summary>
public class ms_security : ms_errors {
  /// <summary>
  /// Handle typed for this derived class. The base ms_errors keeps a separate handle to the upcast
  /// pointer of the same native object.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// Gives ms_errors the upcast pointer and the ownership flag, then stores the original pointer
  /// for calls made through this class.
  /// </summary>
  internal ms_security(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_security_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper becomes a zero handle. Otherwise the derived handle is returned, not the
  /// base's.
  /// </summary>
  internal static HandleRef getCPtr(ms_security obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// swigCMemOwn is the field inherited from ms_errors. Clearing it before Dispose makes this
  /// class's Dispose skip delete_ms_security, and the derived handle is returned to the new owner.
  /// </summary>
  internal static HandleRef swigRelease(ms_security obj) {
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
	/// When owned, deletes through the derived type's native delete and zeroes the derived handle.
	/// It then calls base.Dispose inside the same lock; the shared ownership flag is already false
	/// by then.
	/// </summary>
	protected override void Dispose(bool disposing)
	{
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
	    if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_security(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Values start at 1 and are sent to native code as int; there is no member for 0.
  /// </summary>
  public enum USERID_SORTBY {
    USERID_SORTBY_ID = 1,
    USERID_SORTBY_LOGINNAME = 2,
    USERID_SORTBY_FULLNAME = 3
  }

  /// <summary>
  /// Creates a new native object owned by this wrapper.
  /// </summary>
  public ms_security() : this(msparserPINVOKE.new_ms_security(), true) {
  }

  /// <summary>
  /// userType is passed as its int value. The bool result comes from native code, and a pending
  /// native error is thrown instead of being returned.
  /// </summary>
  public bool addNewUser(string sessionID, int userID, string userName, string password, long passwordExpiry, string fullName, string emailAddress, ms_user.usertype userType, bool enabled) {
    bool ret = msparserPINVOKE.ms_security_addNewUser(swigCPtr, sessionID, userID, userName, password, passwordExpiry, fullName, emailAddress, (int)userType, enabled);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The returned ms_user owns its native object, so the caller should dispose it.
  /// </summary>
  public ms_user getUser(string userName) {
    ms_user ret = new ms_user(msparserPINVOKE.ms_security_getUser(swigCPtr, userName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_user getUserFromID(int userID) {
    ms_user ret = new ms_user(msparserPINVOKE.ms_security_getUserFromID(swigCPtr, userID), true);
    return ret;
  }

  public bool isUserExists(int userID) {
    bool ret = msparserPINVOKE.ms_security_isUserExists(swigCPtr, userID);
    return ret;
  }

  /// <summary>
  /// vecUsers wraps a native vector of user pointers, and sortby is sent as its int value. The
  /// result is a new owning vectori.
  /// </summary>
  public vectori sortUsers(SWIGTYPE_p_std__vectorT_quasanix__ms_user_p_t vecUsers, USERID_SORTBY sortby) {
    vectori ret = new vectori(msparserPINVOKE.ms_security_sortUsers(swigCPtr, SWIGTYPE_p_std__vectorT_quasanix__ms_user_p_t.getCPtr(vecUsers), (int)sortby), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public vectori getAllUserIDs(USERID_SORTBY sortby) {
    vectori ret = new vectori(msparserPINVOKE.ms_security_getAllUserIDs__SWIG_0(swigCPtr, (int)sortby), true);
    return ret;
  }

  /// <summary>
  /// Overload with no sort order; the order used is decided on the native side.
  /// </summary>
  public vectori getAllUserIDs() {
    vectori ret = new vectori(msparserPINVOKE.ms_security_getAllUserIDs__SWIG_1(swigCPtr), true);
    return ret;
  }

  public bool deleteUser(string sessionID, string userName) {
    bool ret = msparserPINVOKE.ms_security_deleteUser(swigCPtr, sessionID, userName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updateUser(string sessionID, ms_user user) {
    bool ret = msparserPINVOKE.ms_security_updateUser(swigCPtr, sessionID, ms_user.getCPtr(user));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updatePassword(string sessionID, string userName, string oldPassword, string newPassword) {
    bool ret = msparserPINVOKE.ms_security_updatePassword(swigCPtr, sessionID, userName, oldPassword, newPassword);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns an owning VectorString; no pending-error check follows this call.
  /// </summary>
  public VectorString getIntegraUsers() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_security_getIntegraUsers(swigCPtr), true);
    return ret;
  }

  public bool addNewGroup(string sessionID, int groupID, string groupName) {
    bool ret = msparserPINVOKE.ms_security_addNewGroup(swigCPtr, sessionID, groupID, groupName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_group getGroup(string groupName) {
    ms_group ret = new ms_group(msparserPINVOKE.ms_security_getGroup(swigCPtr, groupName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_group getGroupFromID(int groupID) {
    ms_group ret = new ms_group(msparserPINVOKE.ms_security_getGroupFromID(swigCPtr, groupID), true);
    return ret;
  }

  public vectori getAllGroupIDs() {
    vectori ret = new vectori(msparserPINVOKE.ms_security_getAllGroupIDs(swigCPtr), true);
    return ret;
  }

  public bool deleteGroup(string sessionID, string groupName) {
    bool ret = msparserPINVOKE.ms_security_deleteGroup(swigCPtr, sessionID, groupName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool updateGroup(string sessionID, ms_group group) {
    bool ret = msparserPINVOKE.ms_security_updateGroup(swigCPtr, sessionID, ms_group.getCPtr(group));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_security_tasks getPermittedTasksForUser(string name) {
    ms_security_tasks ret = new ms_security_tasks(msparserPINVOKE.ms_security_getPermittedTasksForUser(swigCPtr, name), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public SWIGTYPE_p_quasanix__ms_user__customParams_t getAllCustomParamsForUser(ms_user user) {
    SWIGTYPE_p_quasanix__ms_user__customParams_t ret = new SWIGTYPE_p_quasanix__ms_user__customParams_t(msparserPINVOKE.ms_security_getAllCustomParamsForUser(swigCPtr, ms_user.getCPtr(user)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_security_options getMascotSecurityOptions() {
    ms_security_options ret = new ms_security_options(msparserPINVOKE.ms_security_getMascotSecurityOptions(swigCPtr), true);
    return ret;
  }

  public ms_security_tasks getTasks() {
    ms_security_tasks ret = new ms_security_tasks(msparserPINVOKE.ms_security_getTasks(swigCPtr), true);
    return ret;
  }

  public bool isTaskExists(int taskID) {
    bool ret = msparserPINVOKE.ms_security_isTaskExists(swigCPtr, taskID);
    return ret;
  }

  /// <summary>
  /// The session-ID overload checks for a pending native error, while the parameterless overload
  /// below does not.
  /// </summary>
  public bool createDefaults(string sessionID) {
    bool ret = msparserPINVOKE.ms_security_createDefaults__SWIG_0(swigCPtr, sessionID);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool createDefaults() {
    bool ret = msparserPINVOKE.ms_security_createDefaults__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// deleteOnly is forwarded unchanged; the parameterless overload leaves the choice to the native
  /// side.
  /// </summary>
  public bool updateAllSessionFiles(bool deleteOnly) {
    bool ret = msparserPINVOKE.ms_security_updateAllSessionFiles__SWIG_0(swigCPtr, deleteOnly);
    return ret;
  }

  public bool updateAllSessionFiles() {
    bool ret = msparserPINVOKE.ms_security_updateAllSessionFiles__SWIG_1(swigCPtr);
    return ret;
  }

}

}

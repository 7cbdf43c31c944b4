/*
 * Wraps a native error-and-message log object for .NET. Every public method forwards to a matching
 * entry point in msparserPINVOKE, passing the native pointer held in swigCPtr and converting enums
 * to and from int at the boundary. Instances come from two places: the public constructors, which
 * create and own a new native object, or the internal pointer constructor, which wraps an existing
 * one and may or may not own it. Ownership decides what Dispose does: an owned native object is
 * deleted once, while swigRelease hands the pointer out and leaves the object alive. Three calls
 * check SWIGPendingException afterwards and rethrow what the native side recorded; the rest return
 * the native result directly. The long run of static fields loads numeric error codes from the
 * native library during type initialisation, so callers can compare them with the numbers this
 * object reports.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// Derives from ms_log, so an ms_errs can be passed wherever an ms_log is expected. The base
/// constructor receives the pointer converted by ms_errs_SWIGUpcast, while this class keeps the
/// unconverted one for its own calls.
/// </summary>
public class ms_errs : ms_log {
  /// <summary>
  /// Native pointer typed as ms_errs, used by every instance call in this class. It becomes a zero
  /// handle once Dispose has run, after which any further call passes a null pointer to native
  /// code.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether this wrapper deletes the native object in Dispose. The public
  /// constructors pass true because they have just created the object; code wrapping a pointer
  /// obtained elsewhere passes whatever matches who really owns it. The base constructor runs
  /// before swigCPtr is assigned.
  /// </summary>
  internal ms_errs(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_errs_SWIGUpcast(cPtr), cMemoryOwn) {
    // Pairs the pointer with this wrapper, so each native call that receives the HandleRef also
    // keeps this object alive until the call returns.
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Turns a possibly null wrapper into a handle for native calls. A null wrapper maps to a zero
  /// pointer rather than throwing, which is how appendErrors and forwardToParentInstance pass null
  /// through. There is no disposed check, but a disposed wrapper also yields a zero handle because
  /// Dispose resets swigCPtr.
  /// </summary>
  internal static HandleRef getCPtr(ms_errs obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Gives up this wrapper's ownership and returns the raw handle, so another owner can take over
  /// deleting the native object. The new modifier hides the ms_log version, so a call through an
  /// ms_errs reference releases the ms_errs-typed pointer.
  /// </summary>
  internal new static HandleRef swigRelease(ms_errs obj) {
    if (obj != null) {
      // Only an owning wrapper can hand ownership on. For a borrowed pointer this throws rather
      // than returning a handle the caller might go on to delete.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      // The handle is copied before Dispose runs, because Dispose overwrites swigCPtr with a zero
      // handle and the pointer would otherwise be lost.
      HandleRef ptr = obj.swigCPtr;
      // Clearing the flag first makes the following Dispose skip delete_ms_errs, so the native
      // object survives while this wrapper is retired.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      // A null argument gives a zero handle, the same result getCPtr gives for null, so callers
      // can treat a missing object in one way.
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Frees the native object only when this wrapper owns it, then hands on to the base. A second
  /// call finds a zero handle, skips the delete, and goes straight to the base call.
  /// </summary>
  protected override void Dispose(bool disposing) {
    // Locks on the instance so that two threads disposing at once cannot both pass the handle
    // check and delete the same native object twice.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete call. It is inherited from ms_log, so the base
          // Dispose that follows sees it already false.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_errs(swigCPtr);
        }
        // Reset whether or not the object was owned, so later calls through this wrapper pass a
        // null pointer instead of a stale one.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs inside the lock and on every path, including repeated disposal, so the base always
      // gets its own Dispose call.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Full constructor: both enum arguments cross to native code as ints, and the true passed to the
  /// internal constructor makes this wrapper the owner of the new native object. The shorter
  /// overloads below call separate native constructors and leave the omitted arguments to whatever
  /// defaults the native side applies.
  /// </summary>
  public ms_errs(ms_log.msg_sev loglevel, bool combineRepeats, ms_loggingmonitor.Source_e api) : this(msparserPINVOKE.new_ms_errs__SWIG_0((int)loglevel, combineRepeats, (int)api), true) {
  }

  /// <summary>
  /// Omits api; which source the object starts with is decided by the native overload.
  /// </summary>
  public ms_errs(ms_log.msg_sev loglevel, bool combineRepeats) : this(msparserPINVOKE.new_ms_errs__SWIG_1((int)loglevel, combineRepeats), true) {
  }

  /// <summary>
  /// Takes only the level; combineRepeats and api are left to the native constructor.
  /// </summary>
  public ms_errs(ms_log.msg_sev loglevel) : this(msparserPINVOKE.new_ms_errs__SWIG_2((int)loglevel), true) {
  }

  /// <summary>
  /// No arguments: every setting comes from the native default constructor and can be changed
  /// afterwards through setLoggingLevel, setCombineRepeats and setAPI.
  /// </summary>
  public ms_errs() : this(msparserPINVOKE.new_ms_errs__SWIG_3(), true) {
  }

  /// <summary>
  /// The result comes straight from native code; no managed state is consulted.
  /// </summary>
  public bool isValid() {
    bool ret = msparserPINVOKE.ms_errs_isValid(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Changes the source set at construction. The enum is cast to int, so any Source_e value, named
  /// or not, is passed through unchecked.
  /// </summary>
  public void setAPI(ms_loggingmonitor.Source_e api) {
    msparserPINVOKE.ms_errs_setAPI(swigCPtr, (int)api);
  }

  /// <summary>
  /// src is converted through getCPtr, so a null src reaches native code as a zero pointer. Unlike
  /// most methods here, this one checks for a pending exception afterwards.
  /// </summary>
  public void appendErrors(ms_errs src) {
    msparserPINVOKE.ms_errs_appendErrors(swigCPtr, ms_errs.getCPtr(src));
    // Checking straight after the native call ties any exception the native side recorded to this
    // call, and throws it here as a managed exception instead of leaving it for a later call to
    // find.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Queried from the native object on every call. Nothing is cached on the managed side, so the
  /// value reflects any entries added since the previous call.
  /// </summary>
  public int getNumberOfErrors() {
    int ret = msparserPINVOKE.ms_errs_getNumberOfErrors(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Acts on the native store directly; there is no managed copy of the entries to clear alongside
  /// it.
  /// </summary>
  public void clearAllErrors() {
    msparserPINVOKE.ms_errs_clearAllErrors(swigCPtr);
  }

  /// <summary>
  /// num is passed to native code with no range check here, so an out-of-range num is handled
  /// however the native side handles it.
  /// </summary>
  public int getErrorNumber(int num) {
    int ret = msparserPINVOKE.ms_errs_getErrorNumber__SWIG_0(swigCPtr, num);
    return ret;
  }

  /// <summary>
  /// The parameterless overload calls a separate native entry point, which picks the entry by
  /// itself.
  /// </summary>
  public int getErrorNumber() {
    int ret = msparserPINVOKE.ms_errs_getErrorNumber__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns a plain int error number, comparable with the static fields below using ==.
  /// </summary>
  public int getLastError() {
    int ret = msparserPINVOKE.ms_errs_getLastError(swigCPtr);
    return ret;
  }

  /// <summary>
  /// num is passed unchecked, as in getErrorNumber(int).
  /// </summary>
  public string getErrorString(int num) {
    string ret = msparserPINVOKE.ms_errs_getErrorString(swigCPtr, num);
    return ret;
  }

  public string getLastErrorString() {
    string ret = msparserPINVOKE.ms_errs_getLastErrorString(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The int from native code is cast to msg_sev without validation. A C# enum cast accepts any
  /// int, so an unknown severity arrives as an unnamed msg_sev value rather than as an exception.
  /// </summary>
  public ms_log.msg_sev getErrorSeverity(int num) {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_errs_getErrorSeverity__SWIG_0(swigCPtr, num);
    return ret;
  }

  public ms_log.msg_sev getErrorSeverity() {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_errs_getErrorSeverity__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// As with the other indexed getters, the overload without num leaves the choice of entry to the
  /// native side.
  /// </summary>
  public int getErrorRepeats(int num) {
    int ret = msparserPINVOKE.ms_errs_getErrorRepeats__SWIG_0(swigCPtr, num);
    return ret;
  }

  public int getErrorRepeats() {
    int ret = msparserPINVOKE.ms_errs_getErrorRepeats__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Also checks for a pending native exception, so a problem reported while setting the file is
  /// thrown here rather than found later. level is passed as an int alongside the file name.
  /// </summary>
  public void setLoggingFile(string filename, ms_log.msg_sev level) {
    msparserPINVOKE.ms_errs_setLoggingFile(swigCPtr, filename, (int)level);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getLoggingFileName() {
    string ret = msparserPINVOKE.ms_errs_getLoggingFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Overrides the ms_log virtual, so code holding an ms_log reference to this object gets the
  /// level from ms_errs_getLoggingLevel rather than from the base entry point. The result is cast
  /// unchecked, as in getErrorSeverity.
  /// </summary>
  public override ms_log.msg_sev getLoggingLevel() {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_errs_getLoggingLevel(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Cast to int like every enum that crosses into native code here; no range check is made.
  /// </summary>
  public void setLoggingLevel(ms_log.msg_sev level) {
    msparserPINVOKE.ms_errs_setLoggingLevel(swigCPtr, (int)level);
  }

  /// <summary>
  /// Returns the flag as the native object stores it, whether it was set by a constructor or by
  /// setCombineRepeats.
  /// </summary>
  public bool getCombineRepeats() {
    bool ret = msparserPINVOKE.ms_errs_getCombineRepeats(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Passed straight through as a bool; no pending-exception check follows.
  /// </summary>
  public void setCombineRepeats(bool flag) {
    msparserPINVOKE.ms_errs_setCombineRepeats(swigCPtr, flag);
  }

  /// <summary>
  /// Takes an error number, such as one of the static fields below, rather than an entry position.
  /// The answer comes entirely from native code.
  /// </summary>
  public bool willMessageBeLogged(int errorNum) {
    bool ret = msparserPINVOKE.ms_errs_willMessageBeLogged(swigCPtr, errorNum);
    return ret;
  }

  /// <summary>
  /// Hands native code the raw pointer of parent through getCPtr, so a null parent becomes a zero
  /// pointer. This wrapper stores no managed reference to parent, so keeping parent undisposed for
  /// as long as forwarding is wanted is left to the caller.
  /// </summary>
  public void forwardToParentInstance(ms_errs parent) {
    msparserPINVOKE.ms_errs_forwardToParentInstance(swigCPtr, ms_errs.getCPtr(parent));
  }

  /// <summary>
  /// Static, so it needs no native instance, only the enum value converted to int and back. It
  /// pairs with convertFromLogLevel for the reverse direction. A value sent there and back
  /// round-trips only if the native mapping is one-to-one.
  /// </summary>
  public static ms_loggingmonitor.Level_e convertToLogLevel(ms_log.msg_sev severity) {
    ms_loggingmonitor.Level_e ret = (ms_loggingmonitor.Level_e)msparserPINVOKE.ms_errs_convertToLogLevel((int)severity);
    return ret;
  }

  /// <summary>
  /// The result is cast to msg_sev unchecked, as in getErrorSeverity.
  /// </summary>
  public static ms_log.msg_sev convertFromLogLevel(ms_loggingmonitor.Level_e logLevel) {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_errs_convertFromLogLevel((int)logLevel);
    return ret;
  }

  /// <summary>
  /// Static lookup by error number. severity wraps a native pointer to msg_sev and is passed
  /// through its own getCPtr, so native code receives an address it can use for the severity. Like
  /// appendErrors, it checks for a pending exception before returning the string.
  /// </summary>
  public static string _lookUpError(int errorNum, SWIGTYPE_p_quasanix__ms_log__msg_sev severity) {
    string ret = msparserPINVOKE.ms_errs__lookUpError(errorNum, SWIGTYPE_p_quasanix__ms_log__msg_sev.getCPtr(severity));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The codes are static readonly, not const. Each is fetched from the native library by its own
  /// getter when the type is initialised, so the C# source fixes no numeric value. Because they are
  /// not compile-time constants, they cannot appear as constant case labels in a switch; compare
  /// them with == or through when clauses instead.
  /// </summary>
  public static readonly int ERR_NO_ERROR = msparserPINVOKE.ms_errs_ERR_NO_ERROR_get();
  /// <summary>
  /// Static field initialisers run in textual order, so the type initialiser makes one native call
  /// per field, from top to bottom. If any getter throws, for example because the native library
  /// cannot be loaded, every later use of ms_errs fails with TypeInitializationException.
  /// </summary>
  public static readonly int ERR_NOMEM = msparserPINVOKE.ms_errs_ERR_NOMEM_get();
  /// <summary>
  /// Each getter is named ms_errs_, then the field name, then _get. Adding a code means adding both
  /// this field and the matching msparserPINVOKE getter, or the file will not compile.
  /// </summary>
  public static readonly int ERR_NOSUCHFILE = msparserPINVOKE.ms_errs_ERR_NOSUCHFILE_get();
  public static readonly int ERR_READINGFILE = msparserPINVOKE.ms_errs_ERR_READINGFILE_get();
  public static readonly int ERR_QUERYOUTOFRANGE = msparserPINVOKE.ms_errs_ERR_QUERYOUTOFRANGE_get();
  public static readonly int ERR_MISSINGENTRY = msparserPINVOKE.ms_errs_ERR_MISSINGENTRY_get();
  public static readonly int ERR_PEPSUMMPEPGET = msparserPINVOKE.ms_errs_ERR_PEPSUMMPEPGET_get();
  public static readonly int ERR_PEPTIDESTR = msparserPINVOKE.ms_errs_ERR_PEPTIDESTR_get();
  public static readonly int ERR_ACCINPEPTIDESTR = msparserPINVOKE.ms_errs_ERR_ACCINPEPTIDESTR_get();
  public static readonly int ERR_PROTSUMM = msparserPINVOKE.ms_errs_ERR_PROTSUMM_get();
  public static readonly int ERR_PROTSUMMPEP = msparserPINVOKE.ms_errs_ERR_PROTSUMMPEP_get();
  public static readonly int ERR_ADDPEPTIDES = msparserPINVOKE.ms_errs_ERR_ADDPEPTIDES_get();
  public static readonly int ERR_MISSINGHIT = msparserPINVOKE.ms_errs_ERR_MISSINGHIT_get();
  public static readonly int ERR_MISSINGSECTION = msparserPINVOKE.ms_errs_ERR_MISSINGSECTION_get();
  public static readonly int ERR_MISSINGSECTIONEND = msparserPINVOKE.ms_errs_ERR_MISSINGSECTIONEND_get();
  public static readonly int ERR_MALFORMED_ERR_TOL = msparserPINVOKE.ms_errs_ERR_MALFORMED_ERR_TOL_get();
  public static readonly int ERR_NO_ERR_TOL_PARENT = msparserPINVOKE.ms_errs_ERR_NO_ERR_TOL_PARENT_get();
  public static readonly int ERR_NULL_ACC_PEP_SUM = msparserPINVOKE.ms_errs_ERR_NULL_ACC_PEP_SUM_get();
  public static readonly int ERR_NULL_ACC_PROT_SUM = msparserPINVOKE.ms_errs_ERR_NULL_ACC_PROT_SUM_get();
  public static readonly int ERR_DUPE_ACCESSION = msparserPINVOKE.ms_errs_ERR_DUPE_ACCESSION_get();
  public static readonly int ERR_UNASSIGNED_PROG = msparserPINVOKE.ms_errs_ERR_UNASSIGNED_PROG_get();
  public static readonly int ERR_UNASSIGNED_RANGE = msparserPINVOKE.ms_errs_ERR_UNASSIGNED_RANGE_get();
  public static readonly int ERR_UNASSIGNED_UNK = msparserPINVOKE.ms_errs_ERR_UNASSIGNED_UNK_get();
  public static readonly int ERR_NO_UNIGENE_FILE = msparserPINVOKE.ms_errs_ERR_NO_UNIGENE_FILE_get();
  /// <summary>
  /// Similar-looking names such as ERR_DUPLICATE_KEY and ERR_DUPE_ACCESSION are separate fields
  /// with separate getters. A check meant to cover both has to test each one.
  /// </summary>
  public static readonly int ERR_DUPLICATE_KEY = msparserPINVOKE.ms_errs_ERR_DUPLICATE_KEY_get();
  public static readonly int ERR_OLDRESULTSFILE = msparserPINVOKE.ms_errs_ERR_OLDRESULTSFILE_get();
  public static readonly int ERR_MALFORMED_TAG = msparserPINVOKE.ms_errs_ERR_MALFORMED_TAG_get();
  public static readonly int ERR_MALFORMED_DRANGE = msparserPINVOKE.ms_errs_ERR_MALFORMED_DRANGE_get();
  public static readonly int ERR_INVALID_NUMQUERIES = msparserPINVOKE.ms_errs_ERR_INVALID_NUMQUERIES_get();
  public static readonly int ERR_MALFORMED_TERMS = msparserPINVOKE.ms_errs_ERR_MALFORMED_TERMS_get();
  public static readonly int ERR_INVALID_RESFILE = msparserPINVOKE.ms_errs_ERR_INVALID_RESFILE_get();
  public static readonly int ERR_INVALID_PROTDB = msparserPINVOKE.ms_errs_ERR_INVALID_PROTDB_get();
  public static readonly int ERR_UNIGENE_MULTIDB = msparserPINVOKE.ms_errs_ERR_UNIGENE_MULTIDB_get();
  public static readonly int ERR_INVALID_CACHE_DIR = msparserPINVOKE.ms_errs_ERR_INVALID_CACHE_DIR_get();
  public static readonly int ERR_FAIL_OPEN_DAT_FILE = msparserPINVOKE.ms_errs_ERR_FAIL_OPEN_DAT_FILE_get();
  public static readonly int ERR_MISSING_CDB_FILE = msparserPINVOKE.ms_errs_ERR_MISSING_CDB_FILE_get();
  public static readonly int ERR_FAIL_MK_CACHE_DIR = msparserPINVOKE.ms_errs_ERR_FAIL_MK_CACHE_DIR_get();
  public static readonly int ERR_FAIL_MK_CDB_FILE = msparserPINVOKE.ms_errs_ERR_FAIL_MK_CDB_FILE_get();
  public static readonly int ERR_FAIL_CLOSE_FILE = msparserPINVOKE.ms_errs_ERR_FAIL_CLOSE_FILE_get();
  public static readonly int ERR_FAIL_CDB_INIT = msparserPINVOKE.ms_errs_ERR_FAIL_CDB_INIT_get();
  public static readonly int ERR_INVALID_CDB_FILE = msparserPINVOKE.ms_errs_ERR_INVALID_CDB_FILE_get();
  public static readonly int ERR_WRITE_CDB_FILE = msparserPINVOKE.ms_errs_ERR_WRITE_CDB_FILE_get();
  public static readonly int ERR_CDB_TOO_LARGE = msparserPINVOKE.ms_errs_ERR_CDB_TOO_LARGE_get();
  public static readonly int ERR_NEED_64_BIT = msparserPINVOKE.ms_errs_ERR_NEED_64_BIT_get();
  public static readonly int ERR_CDB_64_BIT_REMAKE = msparserPINVOKE.ms_errs_ERR_CDB_64_BIT_REMAKE_get();
  /// <summary>
  /// The _RETRY and _NO_RETRY variants are loaded by separate getters. Code reacting to either case
  /// must compare against both fields rather than assume one value.
  /// </summary>
  public static readonly int ERR_CDB_OLD_VER_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_OLD_VER_RETRY_get();
  public static readonly int ERR_CDB_OLD_VER_NO_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_OLD_VER_NO_RETRY_get();
  public static readonly int ERR_CDB_INCOMPLETE_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_INCOMPLETE_RETRY_get();
  public static readonly int ERR_CDB_INCOMPLETE_NO_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_INCOMPLETE_NO_RETRY_get();
  public static readonly int ERR_CDB_BEING_CREATED = msparserPINVOKE.ms_errs_ERR_CDB_BEING_CREATED_get();
  public static readonly int ERR_CDB_FAIL_REMOVE = msparserPINVOKE.ms_errs_ERR_CDB_FAIL_REMOVE_get();
  public static readonly int ERR_CDB_FAIL_LOCK = msparserPINVOKE.ms_errs_ERR_CDB_FAIL_LOCK_get();
  public static readonly int ERR_CDB_FAIL_UNLOCK = msparserPINVOKE.ms_errs_ERR_CDB_FAIL_UNLOCK_get();
  public static readonly int ERR_CDB_SOURCE_CHANGE_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_SOURCE_CHANGE_RETRY_get();
  public static readonly int ERR_CDB_SOURCE_CHANGE_NO_RETRY = msparserPINVOKE.ms_errs_ERR_CDB_SOURCE_CHANGE_NO_RETRY_get();
  public static readonly int ERR_MISSING_PERCOLATOR_FILE = msparserPINVOKE.ms_errs_ERR_MISSING_PERCOLATOR_FILE_get();
  public static readonly int ERR_CANNOT_APPEND_RESFILE = msparserPINVOKE.ms_errs_ERR_CANNOT_APPEND_RESFILE_get();
  public static readonly int ERR_CANNOT_APPEND_RESFILE_NO_FNAMES = msparserPINVOKE.ms_errs_ERR_CANNOT_APPEND_RESFILE_NO_FNAMES_get();
  public static readonly int ERR_RESULTS_NOT_CREATED = msparserPINVOKE.ms_errs_ERR_RESULTS_NOT_CREATED_get();
  /// <summary>
  /// From here most names carry an ERR_MSP_ prefix. The values are still plain ints loaded the same
  /// way, so they compare directly with getErrorNumber, getLastError and the errorNum arguments of
  /// willMessageBeLogged and _lookUpError.
  /// </summary>
  public static readonly int ERR_MSP_FAILED_TO_OPEN_FILE = msparserPINVOKE.ms_errs_ERR_MSP_FAILED_TO_OPEN_FILE_get();
  public static readonly int ERR_MSP_FAILED_TO_CLOSE_FILE = msparserPINVOKE.ms_errs_ERR_MSP_FAILED_TO_CLOSE_FILE_get();
  public static readonly int ERR_MSP_FAIL_STAT = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_STAT_get();
  public static readonly int ERR_MSP_GET_VOLUME_INFO = msparserPINVOKE.ms_errs_ERR_MSP_GET_VOLUME_INFO_get();
  public static readonly int ERR_MSP_FILE_DOESNT_EXIST = msparserPINVOKE.ms_errs_ERR_MSP_FILE_DOESNT_EXIST_get();
  public static readonly int ERR_MSP_FAIL_GET_PROCESS_AFFINITY = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_GET_PROCESS_AFFINITY_get();
  public static readonly int ERR_MSP_SYSMP_FAIL = msparserPINVOKE.ms_errs_ERR_MSP_SYSMP_FAIL_get();
  public static readonly int ERR_MSP_FAIL_GET_SYSINFO = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_GET_SYSINFO_get();
  public static readonly int ERR_MSP_FAILED_TO_WRITE_FILE = msparserPINVOKE.ms_errs_ERR_MSP_FAILED_TO_WRITE_FILE_get();
  public static readonly int ERR_MSP_FAIL_UTIME = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_UTIME_get();
  public static readonly int ERR_MSP_FAILED_TO_READ_FILE = msparserPINVOKE.ms_errs_ERR_MSP_FAILED_TO_READ_FILE_get();
  public static readonly int ERR_MSP_FAIL_HWLOC_INIT = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_HWLOC_INIT_get();
  public static readonly int ERR_MSP_FAIL_HWLOC_LOAD = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_HWLOC_LOAD_get();
  public static readonly int ERR_MSP_BIND_INVALID_CPU = msparserPINVOKE.ms_errs_ERR_MSP_BIND_INVALID_CPU_get();
  public static readonly int ERR_MSP_FAIL_PROCESSOR_BIND = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_PROCESSOR_BIND_get();
  public static readonly int ERR_MSP_FAIL_THREAD_BIND = msparserPINVOKE.ms_errs_ERR_MSP_FAIL_THREAD_BIND_get();
  public static readonly int ERR_MSP_INVALID_LOGICAL_CPU_NUM = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_LOGICAL_CPU_NUM_get();
  public static readonly int ERR_MSP_INVALID_CPU_PACKAGE_NUM = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_CPU_PACKAGE_NUM_get();
  public static readonly int ERR_MSP_INVALID_NUM_LICENSED = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_NUM_LICENSED_get();
  public static readonly int ERR_MSP_FRAGMENTATION_RULES = msparserPINVOKE.ms_errs_ERR_MSP_FRAGMENTATION_RULES_get();
  public static readonly int ERR_MSP_IN_MASSES_FILE = msparserPINVOKE.ms_errs_ERR_MSP_IN_MASSES_FILE_get();
  public static readonly int ERR_MSP_INVALID_MASS_IN_MASSES_FILE = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_MASS_IN_MASSES_FILE_get();
  public static readonly int ERR_MSP_DUPLICATE_MOD = msparserPINVOKE.ms_errs_ERR_MSP_DUPLICATE_MOD_get();
  public static readonly int ERR_MSP_RESIDUE_AND_TERMINUS_MOD = msparserPINVOKE.ms_errs_ERR_MSP_RESIDUE_AND_TERMINUS_MOD_get();
  public static readonly int ERR_MSP_TOO_MANY_MODS_IN_MOD_FILE = msparserPINVOKE.ms_errs_ERR_MSP_TOO_MANY_MODS_IN_MOD_FILE_get();
  public static readonly int ERR_MSP_NO_COMMAS_IN_MOD_NAME = msparserPINVOKE.ms_errs_ERR_MSP_NO_COMMAS_IN_MOD_NAME_get();
  public static readonly int ERR_MSP_IN_MODS_FILE = msparserPINVOKE.ms_errs_ERR_MSP_IN_MODS_FILE_get();
  public static readonly int ERR_MSP_MISSING_DEFINITION_END = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_DEFINITION_END_get();
  public static readonly int ERR_MSP_NO_SUCH_MOD = msparserPINVOKE.ms_errs_ERR_MSP_NO_SUCH_MOD_get();
  public static readonly int ERR_MSP_ENZYME_FILE_FORMAT = msparserPINVOKE.ms_errs_ERR_MSP_ENZYME_FILE_FORMAT_get();
  public static readonly int ERR_MSP_MISSING_ENZYME_TITLE = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_ENZYME_TITLE_get();
  public static readonly int ERR_MSP_ENZYME_DEFINITION_PROBLEM = msparserPINVOKE.ms_errs_ERR_MSP_ENZYME_DEFINITION_PROBLEM_get();
  public static readonly int ERR_MSP_ENZYME_TOO_MANY_RULES = msparserPINVOKE.ms_errs_ERR_MSP_ENZYME_TOO_MANY_RULES_get();
  public static readonly int ERR_MSP_MISSING_MASCOT_DAT = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_MASCOT_DAT_get();
  public static readonly int ERR_MSP_DB_USES_MISSING_RULE = msparserPINVOKE.ms_errs_ERR_MSP_DB_USES_MISSING_RULE_get();
  public static readonly int ERR_MSP_COMPILE_PARSE_RULE = msparserPINVOKE.ms_errs_ERR_MSP_COMPILE_PARSE_RULE_get();
  public static readonly int ERR_MSP_NEED_1_EXP_IN_PARSE_RULE = msparserPINVOKE.ms_errs_ERR_MSP_NEED_1_EXP_IN_PARSE_RULE_get();
  public static readonly int ERR_MSP_IN_MASCOT_DAT_DB_SECT = msparserPINVOKE.ms_errs_ERR_MSP_IN_MASCOT_DAT_DB_SECT_get();
  public static readonly int ERR_MSP_IN_OPTIONS_SECTION = msparserPINVOKE.ms_errs_ERR_MSP_IN_OPTIONS_SECTION_get();
  public static readonly int ERR_MSP_IN_CLUSTER_SECTION = msparserPINVOKE.ms_errs_ERR_MSP_IN_CLUSTER_SECTION_get();
  public static readonly int ERR_MSP_CRON_TOO_MANY_JOBS = msparserPINVOKE.ms_errs_ERR_MSP_CRON_TOO_MANY_JOBS_get();
  public static readonly int ERR_MSP_INVALID_PARSE_RULE = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_PARSE_RULE_get();
  public static readonly int ERR_MSP_INVALID_PARSE_RULE_NO = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_PARSE_RULE_NO_get();
  public static readonly int ERR_MSP_RULE_NO_ALREADY_DEFINED = msparserPINVOKE.ms_errs_ERR_MSP_RULE_NO_ALREADY_DEFINED_get();
  public static readonly int ERR_MSP_MISSING_QUOTE_IN_PARSE_RULE = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_QUOTE_IN_PARSE_RULE_get();
  public static readonly int ERR_MSP_PARSE_LEN_EXCEED = msparserPINVOKE.ms_errs_ERR_MSP_PARSE_LEN_EXCEED_get();
  public static readonly int ERR_MSP_IN_TAXONOMY_SECTION = msparserPINVOKE.ms_errs_ERR_MSP_IN_TAXONOMY_SECTION_get();
  public static readonly int ERR_MSP_INCOMPATIBLE_TAX_RULES = msparserPINVOKE.ms_errs_ERR_MSP_INCOMPATIBLE_TAX_RULES_get();
  public static readonly int ERR_MSP_MAX_PREFIX_REMOVES = msparserPINVOKE.ms_errs_ERR_MSP_MAX_PREFIX_REMOVES_get();
  public static readonly int ERR_MSP_MAX_SUFFIX_REMOVES = msparserPINVOKE.ms_errs_ERR_MSP_MAX_SUFFIX_REMOVES_get();
  public static readonly int ERR_MSP_MAX_TAX_NO_BREAKS = msparserPINVOKE.ms_errs_ERR_MSP_MAX_TAX_NO_BREAKS_get();
  public static readonly int ERR_MSP_CRON_INVALID_CHAR = msparserPINVOKE.ms_errs_ERR_MSP_CRON_INVALID_CHAR_get();
  public static readonly int ERR_MSP_CRON_INVALID_NUMBER = msparserPINVOKE.ms_errs_ERR_MSP_CRON_INVALID_NUMBER_get();
  public static readonly int ERR_MSP_CRON_INVALID_STAR = msparserPINVOKE.ms_errs_ERR_MSP_CRON_INVALID_STAR_get();
  public static readonly int ERR_MSP_CRON_NO_NUM_BEFORE_COMMA = msparserPINVOKE.ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_COMMA_get();
  public static readonly int ERR_MSP_CRON_NO_NUM_BEFORE_MINUS = msparserPINVOKE.ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_MINUS_get();
  public static readonly int ERR_MSP_INVALID_PROCESSOR_LINE = msparserPINVOKE.ms_errs_ERR_MSP_INVALID_PROCESSOR_LINE_get();
  public static readonly int ERR_MSP_PROCESSOR_NOT_IN_SET = msparserPINVOKE.ms_errs_ERR_MSP_PROCESSOR_NOT_IN_SET_get();
  public static readonly int ERR_MSP_SPECIFY_UNAVAILABLE_PROCESSOR = msparserPINVOKE.ms_errs_ERR_MSP_SPECIFY_UNAVAILABLE_PROCESSOR_get();
  public static readonly int ERR_MSP_TOO_MANY_PROCESSORS = msparserPINVOKE.ms_errs_ERR_MSP_TOO_MANY_PROCESSORS_get();
  public static readonly int ERR_MSP_TOO_MANY_TH_PROCESSORS = msparserPINVOKE.ms_errs_ERR_MSP_TOO_MANY_TH_PROCESSORS_get();
  public static readonly int ERR_MSP_WWW_SECTION = msparserPINVOKE.ms_errs_ERR_MSP_WWW_SECTION_get();
  public static readonly int ERR_MSP_DUP_TAXONOMYRULE = msparserPINVOKE.ms_errs_ERR_MSP_DUP_TAXONOMYRULE_get();
  public static readonly int ERR_MSP_WRONG_ICAT_FILTER = msparserPINVOKE.ms_errs_ERR_MSP_WRONG_ICAT_FILTER_get();
  public static readonly int ERR_MSP_EXEC_AFTER_SEARCH_INVALID = msparserPINVOKE.ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_INVALID_get();
  public static readonly int ERR_MSP_EXEC_AFTER_SEARCH_DEPENDS = msparserPINVOKE.ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_DEPENDS_get();
  public static readonly int ERR_MSP_EXEC_AFTER_SEARCH_LOGGING = msparserPINVOKE.ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_LOGGING_get();
  public static readonly int ERR_MSP_REPORTBUILDERCOLARR_INVALID = msparserPINVOKE.ms_errs_ERR_MSP_REPORTBUILDERCOLARR_INVALID_get();
  public static readonly int ERR_MSP_UNEXPECTED_LINE_OUT_OF_SECT = msparserPINVOKE.ms_errs_ERR_MSP_UNEXPECTED_LINE_OUT_OF_SECT_get();
  public static readonly int ERR_MSP_MISSING_SECTION = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_SECTION_get();
  public static readonly int ERR_MSP_NO_REGEX_MATCH = msparserPINVOKE.ms_errs_ERR_MSP_NO_REGEX_MATCH_get();
  public static readonly int ERR_MSP_REGEX_ERROR = msparserPINVOKE.ms_errs_ERR_MSP_REGEX_ERROR_get();
  public static readonly int ERR_MSP_COLOURSCHEME_INVALID = msparserPINVOKE.ms_errs_ERR_MSP_COLOURSCHEME_INVALID_get();
  public static readonly int ERR_MSP_PERCOLATOR_USE_RT_OBSOLETE = msparserPINVOKE.ms_errs_ERR_MSP_PERCOLATOR_USE_RT_OBSOLETE_get();
  /// <summary>
  /// Like every code here, these are only numbers. The message text for a number comes from
  /// getErrorString for stored entries or from _lookUpError for a bare number.
  /// </summary>
  public static readonly int ERR_MSP_NO_LICENSE_FILE = msparserPINVOKE.ms_errs_ERR_MSP_NO_LICENSE_FILE_get();
  public static readonly int ERR_MSP_LICENSE_DES_CHECKSUM = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_DES_CHECKSUM_get();
  public static readonly int ERR_MSP_LICENSE_LINE_CHECKSUM = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_LINE_CHECKSUM_get();
  public static readonly int ERR_MSP_LICENSE_NOT_YET_AVAIL = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_NOT_YET_AVAIL_get();
  public static readonly int ERR_MSP_LICENSE_EXPIRED = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_EXPIRED_get();
  public static readonly int ERR_MSP_LICENSE_INTERNAL_CONFIG = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_INTERNAL_CONFIG_get();
  public static readonly int ERR_MSP_LICENSE_LINE_INVALID = msparserPINVOKE.ms_errs_ERR_MSP_LICENSE_LINE_INVALID_get();
  public static readonly int ERR_MSP_XML_SYSTEM_FAILED = msparserPINVOKE.ms_errs_ERR_MSP_XML_SYSTEM_FAILED_get();
  public static readonly int ERR_MSP_XML_NO_ROOT_ELEMENT = msparserPINVOKE.ms_errs_ERR_MSP_XML_NO_ROOT_ELEMENT_get();
  public static readonly int ERR_MSP_XML_TABLE_NOTFOUND = msparserPINVOKE.ms_errs_ERR_MSP_XML_TABLE_NOTFOUND_get();
  public static readonly int ERR_MSP_XML_FIELD_NOTFOUND = msparserPINVOKE.ms_errs_ERR_MSP_XML_FIELD_NOTFOUND_get();
  public static readonly int ERR_MSP_XML_INVALID_FIELD_FORMAT = msparserPINVOKE.ms_errs_ERR_MSP_XML_INVALID_FIELD_FORMAT_get();
  public static readonly int ERR_MSP_XML_LOCAL_SCHEMA_NOT_STORED = msparserPINVOKE.ms_errs_ERR_MSP_XML_LOCAL_SCHEMA_NOT_STORED_get();
  public static readonly int ERR_MSP_XML_ELEMENT_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_XML_ELEMENT_NOT_FOUND_get();
  public static readonly int ERR_MSP_XML_MEMORY_ERROR = msparserPINVOKE.ms_errs_ERR_MSP_XML_MEMORY_ERROR_get();
  public static readonly int ERR_MSP_XML_FAILEDLOAD = msparserPINVOKE.ms_errs_ERR_MSP_XML_FAILEDLOAD_get();
  public static readonly int ERR_MSP_XML_FAILEDSAVE = msparserPINVOKE.ms_errs_ERR_MSP_XML_FAILEDSAVE_get();
  public static readonly int ERR_MSP_HTTP_TRANSMISSION_FAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_TRANSMISSION_FAILED_get();
  public static readonly int ERR_MSP_HTTP_INVALID_URL = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_INVALID_URL_get();
  public static readonly int ERR_MSP_MASCOT_NOT_RUNNING = msparserPINVOKE.ms_errs_ERR_MSP_MASCOT_NOT_RUNNING_get();
  public static readonly int ERR_MSP_CONFLICT_BETWEEN_MODS = msparserPINVOKE.ms_errs_ERR_MSP_CONFLICT_BETWEEN_MODS_get();
  public static readonly int ERR_MSP_WRONG_MOD_VECTOR = msparserPINVOKE.ms_errs_ERR_MSP_WRONG_MOD_VECTOR_get();
  public static readonly int ERR_MSP_MOD_MUST_BE_VAR = msparserPINVOKE.ms_errs_ERR_MSP_MOD_MUST_BE_VAR_get();
  public static readonly int ERR_MSP_MALFORMED_PEPTIDE = msparserPINVOKE.ms_errs_ERR_MSP_MALFORMED_PEPTIDE_get();
  public static readonly int ERR_MSP_DOUBLE_CHARGE_NOT_ALLOWED = msparserPINVOKE.ms_errs_ERR_MSP_DOUBLE_CHARGE_NOT_ALLOWED_get();
  public static readonly int ERR_MSP_NO_ENZYME_SET = msparserPINVOKE.ms_errs_ERR_MSP_NO_ENZYME_SET_get();
  public static readonly int ERR_MSP_EMPTY_MOD = msparserPINVOKE.ms_errs_ERR_MSP_EMPTY_MOD_get();
  public static readonly int ERR_MSP_LOOPLINKING_NOT_IMPLEMENTED = msparserPINVOKE.ms_errs_ERR_MSP_LOOPLINKING_NOT_IMPLEMENTED_get();
  public static readonly int ERR_MSP_CROSSLINKING_MULTI_PEPTIDE = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_MULTI_PEPTIDE_get();
  public static readonly int ERR_MSP_CROSSLINKING_MULTI_LINKS = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_MULTI_LINKS_get();
  public static readonly int ERR_MSP_CROSSLINKING_INVALID_LINK = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_INVALID_LINK_get();
  public static readonly int ERR_MSP_CROSSLINKING_VARMOD_CONFLICT = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_VARMOD_CONFLICT_get();
  public static readonly int ERR_MSP_MISSING_ET_MOD = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_ET_MOD_get();
  public static readonly int ERR_MSP_MISSING_SL_MOD = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_SL_MOD_get();
  public static readonly int ERR_MSP_MISSING_MONOLINK_MOD = msparserPINVOKE.ms_errs_ERR_MSP_MISSING_MONOLINK_MOD_get();
  public static readonly int ERR_MSP_TAXONOMY_NO_TITLE = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_NO_TITLE_get();
  public static readonly int ERR_MSP_TAXONOMY_NO_COMMAS = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_NO_COMMAS_get();
  public static readonly int ERR_MSP_TAXONOMY_WRONG_LINE = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_WRONG_LINE_get();
  public static readonly int ERR_MSP_TAXONOMY_DEFINITION_END = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_DEFINITION_END_get();
  public static readonly int ERR_MSP_TAXONOMY_CONFLICT_PARENTS = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_CONFLICT_PARENTS_get();
  public static readonly int ERR_MSP_TAXONOMY_INVALID_NODE_FILE = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_INVALID_NODE_FILE_get();
  public static readonly int ERR_MSP_TAXONOMY_MISSING_NODE_FILE = msparserPINVOKE.ms_errs_ERR_MSP_TAXONOMY_MISSING_NODE_FILE_get();
  public static readonly int ERR_MSP_LEGACY_DATA_NOT_AVAILABLE = msparserPINVOKE.ms_errs_ERR_MSP_LEGACY_DATA_NOT_AVAILABLE_get();
  public static readonly int ERR_MSP_LEGACY_DATA_WRONG_FORMAT = msparserPINVOKE.ms_errs_ERR_MSP_LEGACY_DATA_WRONG_FORMAT_get();
  public static readonly int ERR_MSP_LEGACY_DATA_SQL_ERROR = msparserPINVOKE.ms_errs_ERR_MSP_LEGACY_DATA_SQL_ERROR_get();
  public static readonly int ERR_MSP_LEGACY_DATA_READ_ERROR = msparserPINVOKE.ms_errs_ERR_MSP_LEGACY_DATA_READ_ERROR_get();
  public static readonly int ERR_MSP_MSR_READING_FILE = msparserPINVOKE.ms_errs_ERR_MSP_MSR_READING_FILE_get();
  public static readonly int ERR_MSP_MSR_CREATING_FILE = msparserPINVOKE.ms_errs_ERR_MSP_MSR_CREATING_FILE_get();
  public static readonly int ERR_MSP_MSR_WRITING_FILE = msparserPINVOKE.ms_errs_ERR_MSP_MSR_WRITING_FILE_get();
  /// <summary>
  /// Nothing in this class ties a code to a severity. The severity of a stored entry is read
  /// through getErrorSeverity, and _lookUpError takes a severity pointer alongside the number.
  /// </summary>
  public static readonly int ERR_MSP_SECURITY_INVALID_SESSION_ID = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INVALID_SESSION_ID_get();
  public static readonly int ERR_MSP_SECURITY_NOT_ADMIN_SESSION = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOT_ADMIN_SESSION_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_USER_ID = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_USER_ID_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_USER_NAME = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_get();
  public static readonly int ERR_MSP_SECURITY_BAD_USER_NAME = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_BAD_USER_NAME_get();
  public static readonly int ERR_MSP_SECURITY_USERNAME_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_USERNAME_NOT_FOUND_get();
  public static readonly int ERR_MSP_SECURITY_USERID_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_USERID_NOT_FOUND_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_GROUP_ID = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_ID_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_GROUP_NAME = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_get();
  public static readonly int ERR_MSP_SECURITY_BAD_GROUP_NAME = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_BAD_GROUP_NAME_get();
  public static readonly int ERR_MSP_SECURITY_GROUPNAME_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GROUPNAME_NOT_FOUND_get();
  public static readonly int ERR_MSP_SECURITY_GROUPID_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GROUPID_NOT_FOUND_get();
  public static readonly int ERR_MSP_SECURITY_FAIL_LOAD_SEC = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_SEC_get();
  public static readonly int ERR_MSP_SECURITY_FAIL_LOAD_USER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_USER_get();
  public static readonly int ERR_MSP_SECURITY_FAIL_LOAD_GROUP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_GROUP_get();
  public static readonly int ERR_MSP_SECURITY_DEL_SPECIAL_GROUP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_GROUP_get();
  public static readonly int ERR_MSP_SECURITY_DEL_SPECIAL_USER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_USER_get();
  public static readonly int ERR_MSP_SECURITY_DISABLE_ADMIN = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DISABLE_ADMIN_get();
  public static readonly int ERR_MSP_SECURITY_DEL_ADMIN_RIGHTS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_RIGHTS_get();
  public static readonly int ERR_MSP_SECURITY_DEL_ADMIN_FROM_GP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_FROM_GP_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_GROUP_NAME_U = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_U_get();
  public static readonly int ERR_MSP_SECURITY_DUPE_USER_NAME_U = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_U_get();
  public static readonly int ERR_MSP_SECURITY_OLD_PW_INVALID = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_OLD_PW_INVALID_get();
  public static readonly int ERR_MSP_SECURITY_NO_GUEST_PWD = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NO_GUEST_PWD_get();
  public static readonly int ERR_MSP_SECURITY_PASSWORD_TOO_SHORT = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_PASSWORD_TOO_SHORT_get();
  public static readonly int ERR_MSP_SECURITY_FAIL_SAVE_SEC = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAIL_SAVE_SEC_get();
  public static readonly int ERR_MSP_SECURITY_NO_RIGHTS_UPD_USR = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NO_RIGHTS_UPD_USR_get();
  public static readonly int ERR_MSP_SECURITY_INVALIDUSER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INVALIDUSER_get();
  public static readonly int ERR_MSP_SECURITY_INVALIDPASSWORD = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INVALIDPASSWORD_get();
  public static readonly int ERR_MSP_SECURITY_MISSINGSESSIONFILE = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MISSINGSESSIONFILE_get();
  public static readonly int ERR_MSP_SECURITY_SAVESESSIONFILE = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SAVESESSIONFILE_get();
  public static readonly int ERR_MSP_SECURITY_TIMEDOUT = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_TIMEDOUT_get();
  public static readonly int ERR_MSP_SECURITY_DIFFERENTIPADDR = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DIFFERENTIPADDR_get();
  public static readonly int ERR_MSP_SECURITY_PASSWORDEXPIRED = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_PASSWORDEXPIRED_get();
  public static readonly int ERR_MSP_SECURITY_NOTLOGGEDIN = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOTLOGGEDIN_get();
  public static readonly int ERR_MSP_SECURITY_INVALIDSESSION = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INVALIDSESSION_get();
  public static readonly int ERR_MSP_SECURITY_NOSAVEPARAMS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOSAVEPARAMS_get();
  public static readonly int ERR_MSP_SECURITY_SESSIONDESTROYED = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SESSIONDESTROYED_get();
  public static readonly int ERR_MSP_SECURITY_NOCREATEGUEST = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOCREATEGUEST_get();
  public static readonly int ERR_MSP_SECURITY_UPDATESESS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_UPDATESESS_get();
  public static readonly int ERR_MSP_SECURITY_ACCOUNT_DISABLED = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_ACCOUNT_DISABLED_get();
  public static readonly int ERR_MSP_SECURITY_NOTNORMALUSER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOTNORMALUSER_get();
  public static readonly int ERR_MSP_SECURITY_SAMEPASSWORD = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SAMEPASSWORD_get();
  /// <summary>
  /// Numbered variants like these are separate fields, each with its own native getter. Matching
  /// any of them needs one comparison per field.
  /// </summary>
  public static readonly int ERR_MSP_SECURITY_SPOOFATTEMPT1 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT1_get();
  public static readonly int ERR_MSP_SECURITY_SPOOFATTEMPT2 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT2_get();
  public static readonly int ERR_MSP_SECURITY_SPOOFATTEMPT3 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT3_get();
  public static readonly int ERR_MSP_SECURITY_SPOOFATTEMPT4 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT4_get();
  public static readonly int ERR_MSP_SECURITY_FAILGETINTEGRAURL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRAURL_get();
  public static readonly int ERR_MSP_SECURITY_FAILGETINTEGRA = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRA_get();
  public static readonly int ERR_MSP_SECURITY_INTEGRACONNFORMAT = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INTEGRACONNFORMAT_get();
  public static readonly int ERR_MSP_SECURITY_INTEGRAINVALIDPW = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDPW_get();
  public static readonly int ERR_MSP_SECURITY_INTEGRAINVALIDCO = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDCO_get();
  public static readonly int ERR_MSP_SECURITY_LOADSESSIONFILE = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_LOADSESSIONFILE_get();
  public static readonly int ERR_MSP_SECURITY_NOT_INTEGRA_USER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOT_INTEGRA_USER_get();
  public static readonly int ERR_MSP_SECURITY_NOT_ENABLED = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NOT_ENABLED_get();
  public static readonly int ERR_MSP_SECURITY_NO_INTEGRA_LOGIN = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_NO_INTEGRA_LOGIN_get();
  public static readonly int ERR_MSP_SESSION_UTIME_FAIL = msparserPINVOKE.ms_errs_ERR_MSP_SESSION_UTIME_FAIL_get();
  public static readonly int ERR_MSP_SECURITY_CMDLINE_CGI = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_CMDLINE_CGI_get();
  public static readonly int ERR_MSP_SECURITY_ADDUSER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_ADDUSER_get();
  public static readonly int ERR_MSP_SECURITY_DELUSER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DELUSER_get();
  public static readonly int ERR_MSP_SECURITY_UPDATEUSER = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_UPDATEUSER_get();
  public static readonly int ERR_MSP_SECURITY_UPDATEPW = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_UPDATEPW_get();
  public static readonly int ERR_MSP_SECURITY_ADDGROUP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_ADDGROUP_get();
  public static readonly int ERR_MSP_SECURITY_DELETEGROUP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_DELETEGROUP_get();
  public static readonly int ERR_MSP_SECURITY_UPDATEGROUP = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_UPDATEGROUP_get();
  public static readonly int ERR_MSP_SECURITY_GETALLGROUPIDS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETALLGROUPIDS_get();
  /// <summary>
  /// Names ending in OK load exactly the same way as the failure names around them. Whether a
  /// stored entry counts as a failure is shown by its severity, not by which field it matched.
  /// </summary>
  public static readonly int ERR_MSP_SECURITY_GETGROUPOK = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETGROUPOK_get();
  public static readonly int ERR_MSP_SECURITY_GETGROUPFAIL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETGROUPFAIL_get();
  public static readonly int ERR_MSP_SECURITY_GETUSEROK = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETUSEROK_get();
  public static readonly int ERR_MSP_SECURITY_GETUSERFAIL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETUSERFAIL_get();
  public static readonly int ERR_MSP_SECURITY_GETUSERFROMIDOK = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDOK_get();
  public static readonly int ERR_MSP_SECURITY_GETUSERFROMIDFAIL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDFAIL_get();
  public static readonly int ERR_MSP_SECURITY_GETALLUSERIDS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETALLUSERIDS_get();
  public static readonly int ERR_MSP_SECURITY_GETGROUPFROMIDOK = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDOK_get();
  public static readonly int ERR_MSP_SECURITY_GETGROUPFROMIDFAIL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDFAIL_get();
  public static readonly int ERR_MSP_SECURITY_GETPERMTASKSOK = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETPERMTASKSOK_get();
  public static readonly int ERR_MSP_SECURITY_GETPERMTASKSFAIL = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETPERMTASKSFAIL_get();
  public static readonly int ERR_MSP_SECURITY_UPDATEALLSESSFILES = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_UPDATEALLSESSFILES_get();
  public static readonly int ERR_MSP_SECURITY_GETINTEGRAUSERS1 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS1_get();
  public static readonly int ERR_MSP_SECURITY_GETINTEGRAUSERS2 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS2_get();
  public static readonly int ERR_MSP_SECURITY_GETINTEGRAUSERS3 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS3_get();
  public static readonly int ERR_MSP_SECURITY_VALIDATEINTEGRAPW1 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW1_get();
  public static readonly int ERR_MSP_SECURITY_VALIDATEINTEGRAPW2 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW2_get();
  public static readonly int ERR_MSP_SECURITY_VALIDATEINTEGRAPW3 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW3_get();
  public static readonly int ERR_MSP_SECURITY_VALIDATEINTEGRACO1 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO1_get();
  public static readonly int ERR_MSP_SECURITY_VALIDATEINTEGRACO2 = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO2_get();
  public static readonly int ERR_MSP_SECURITY_MSSESSIONCTOR = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MSSESSIONCTOR_get();
  public static readonly int ERR_MSP_SECURITY_MSSESSCOOKIE = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MSSESSCOOKIE_get();
  public static readonly int ERR_MSP_SECURITY_LOADINGSESS = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_LOADINGSESS_get();
  public static readonly int ERR_MSP_SECURITY_MSSESSLOGIN = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MSSESSLOGIN_get();
  public static readonly int ERR_MSP_SECURITY_MSSESSINTEGRA = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MSSESSINTEGRA_get();
  public static readonly int ERR_MSP_SECURITY_MSSESSRESULTSPERM = msparserPINVOKE.ms_errs_ERR_MSP_SECURITY_MSSESSRESULTSPERM_get();
  /// <summary>
  /// Reading any one of these fields waits for the whole type initialiser, so the first touch of
  /// ms_errs pays for every getter call in this list, not just the field asked for.
  /// </summary>
  public static readonly int ERR_MSP_QUANT_FAILEDLOAD = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_FAILEDLOAD_get();
  public static readonly int ERR_MSP_QUANT_FAILEDSAVE = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_FAILEDSAVE_get();
  public static readonly int ERR_MSP_QUANT_HELPER_FAILEDINIT = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_HELPER_FAILEDINIT_get();
  public static readonly int ERR_MSP_QUANTITATION_FAILEDINIT = msparserPINVOKE.ms_errs_ERR_MSP_QUANTITATION_FAILEDINIT_get();
  public static readonly int ERR_MSP_QUANTITATION_NOMETHOD = msparserPINVOKE.ms_errs_ERR_MSP_QUANTITATION_NOMETHOD_get();
  public static readonly int ERR_MSP_QUANTITATION_BADMETHOD = msparserPINVOKE.ms_errs_ERR_MSP_QUANTITATION_BADMETHOD_get();
  public static readonly int ERR_MSP_QUANTITATION_BADCOMPONENT = msparserPINVOKE.ms_errs_ERR_MSP_QUANTITATION_BADCOMPONENT_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_FAILEDINIT = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_FAILEDINIT_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_NORM_NO_SUM = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_NORM_NO_SUM_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_NORM_UNIMP = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_NORM_UNIMP_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_PROTWEIGH = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_PROTWEIGH_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_PROTR_UNIM = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_PROTR_UNIM_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_COMPONENTS = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_COMPONENTS_get();
  public static readonly int ERR_MSP_MS2QUANTITATION_QUERY_SECS = msparserPINVOKE.ms_errs_ERR_MSP_MS2QUANTITATION_QUERY_SECS_get();
  public static readonly int ERR_MSP_CUSTQUANT_FAILEDINIT = msparserPINVOKE.ms_errs_ERR_MSP_CUSTQUANT_FAILEDINIT_get();
  public static readonly int ERR_MSP_CUSTQUANT_PROTR_UNIM = msparserPINVOKE.ms_errs_ERR_MSP_CUSTQUANT_PROTR_UNIM_get();
  public static readonly int ERR_MSP_MS1QUANTITATION_HITREF_NEW = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_NEW_get();
  public static readonly int ERR_MSP_MS1QUANTITATION_HITREF_DROP = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_DROP_get();
  public static readonly int ERR_MSP_MS1QUANTITATION_FAILEDINIT = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANTITATION_FAILEDINIT_get();
  public static readonly int ERR_MSP_MS1QUANT_GET_COMBINED_LIMITS = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_GET_COMBINED_LIMITS_get();
  public static readonly int ERR_MSP_MS1QUANT_RTOFFSET_DIFF_FRACT = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_RTOFFSET_DIFF_FRACT_get();
  public static readonly int ERR_MSP_MS1QUANT_TIME_ALIGN_INDEX = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGN_INDEX_get();
  public static readonly int ERR_MSP_MS1QUANT_INVALID_PROJECT_ID = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_INVALID_PROJECT_ID_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_LOAD_PROJECT_ID = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_LOAD_PROJECT_ID_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_INVALID_BIN1 = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN1_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_INVALID_BIN2 = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN2_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_INVALID_RT = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_RT_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_SAX_STATE = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_SAX_STATE_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_SAX_ELEMENT = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_SAX_ELEMENT_get();
  public static readonly int ERR_MSP_MS1QUANT_XML_PARSE = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_XML_PARSE_get();
  public static readonly int ERR_MSP_MS1QUANT_NO_EST_WIDTH = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_NO_EST_WIDTH_get();
  public static readonly int ERR_MSP_MS1QUANT_CDB_BYTES = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_CDB_BYTES_get();
  public static readonly int ERR_MSP_MS1QUANT_CDB_VERSION = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_CDB_VERSION_get();
  public static readonly int ERR_MSP_MS1QUANT_CDB_MISSING_KEY = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_CDB_MISSING_KEY_get();
  public static readonly int ERR_MSP_MS1QUANT_TIME_ALIGIN_CALCFRM = msparserPINVOKE.ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGIN_CALCFRM_get();
  public static readonly int ERR_MSP_UMOD_FAILEDLOAD = msparserPINVOKE.ms_errs_ERR_MSP_UMOD_FAILEDLOAD_get();
  public static readonly int ERR_MSP_UMOD_FAILEDSAVE = msparserPINVOKE.ms_errs_ERR_MSP_UMOD_FAILEDSAVE_get();
  public static readonly int ERR_MSP_XMLSCHEMA_FAILEDLOAD = msparserPINVOKE.ms_errs_ERR_MSP_XMLSCHEMA_FAILEDLOAD_get();
  public static readonly int ERR_MSP_XMLSCHEMA_FAILEDSAVE = msparserPINVOKE.ms_errs_ERR_MSP_XMLSCHEMA_FAILEDSAVE_get();
  /// <summary>
  /// Since every value here is fetched at run time, this class has no number-to-name map apart from
  /// the native text that _lookUpError returns. Code that needs a field name for a number must
  /// compare against these fields.
  /// </summary>
  public static readonly int ERR_MSP_ZIP_ENDIAN = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_ENDIAN_get();
  public static readonly int ERR_MSP_ZIP_OUTOFMEMORY = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_OUTOFMEMORY_get();
  public static readonly int ERR_MSP_ZIP_BUFTOOSMALL = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_BUFTOOSMALL_get();
  public static readonly int ERR_MSP_ZIP_INVALIDDATA = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_INVALIDDATA_get();
  public static readonly int ERR_MSP_ZIP_UNKNOWN = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_UNKNOWN_get();
  public static readonly int ERR_MSP_ZIP_LENGTHDIFFERS = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_LENGTHDIFFERS_get();
  public static readonly int ERR_MSP_ZIP_UNCOMPRESSEDDATATOOLONG = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_UNCOMPRESSEDDATATOOLONG_get();
  public static readonly int ERR_MSP_ZIP_ZEROLENGTH = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_ZEROLENGTH_get();
  public static readonly int ERR_MSP_ZIP_VERSIONERROR = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_VERSIONERROR_get();
  public static readonly int ERR_MSP_ZIP_NOTSTREAMING = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_NOTSTREAMING_get();
  public static readonly int ERR_MSP_ZIP_STREAMERROR = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_STREAMERROR_get();
  public static readonly int ERR_MSP_ZIP_COMPRESSEDDATATOOLONG = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_COMPRESSEDDATATOOLONG_get();
  public static readonly int ERR_MSP_ZIP_INVALID_STREAMING_MODE = msparserPINVOKE.ms_errs_ERR_MSP_ZIP_INVALID_STREAMING_MODE_get();
  public static readonly int ERR_MSP_INST_INVALIDCPUINFO = msparserPINVOKE.ms_errs_ERR_MSP_INST_INVALIDCPUINFO_get();
  public static readonly int ERR_MSP_INST_MISSINGDATABASE = msparserPINVOKE.ms_errs_ERR_MSP_INST_MISSINGDATABASE_get();
  public static readonly int ERR_MSP_INST_FAILADDPARSERULE = msparserPINVOKE.ms_errs_ERR_MSP_INST_FAILADDPARSERULE_get();
  public static readonly int ERR_MSP_INST_CANTGETHOSTNAME = msparserPINVOKE.ms_errs_ERR_MSP_INST_CANTGETHOSTNAME_get();
  /// <summary>
  /// readonly stops reassignment after initialisation, so every reader sees the same value for the
  /// life of the process once the type is initialised.
  /// </summary>
  public static readonly int ERR_MSP_HTTP_WEBAUTHERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_WEBAUTHERROR_get();
  public static readonly int ERR_MSP_HTTP_VERSIONERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_VERSIONERROR_get();
  public static readonly int ERR_MSP_HTTP_MISSINGLOGINERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_MISSINGLOGINERROR_get();
  public static readonly int ERR_MSP_HTTP_MISSINGLOGININFO = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_MISSINGLOGININFO_get();
  public static readonly int ERR_MSP_HTTP_LOGINPARSERERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINPARSERERROR_get();
  public static readonly int ERR_MSP_HTTP_LOGINPARSERERRORINT = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINPARSERERRORINT_get();
  public static readonly int ERR_MSP_HTTP_LOGINSERVERERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINSERVERERROR_get();
  public static readonly int ERR_MSP_HTTP_LOGINSERVERERRORINT = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINSERVERERRORINT_get();
  public static readonly int ERR_MSP_HTTP_LOGINERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINERROR_get();
  public static readonly int ERR_MSP_HTTP_LOGINERRORINT = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_LOGINERRORINT_get();
  public static readonly int ERR_MSP_HTTP_CHANGEPASSWORDDISABLED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_CHANGEPASSWORDDISABLED_get();
  public static readonly int ERR_MSP_HTTP_OPENOUTPUTFILEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_OPENOUTPUTFILEFAILED_get();
  public static readonly int ERR_MSP_HTTP_WRITEOUTPUTFILEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_WRITEOUTPUTFILEFAILED_get();
  public static readonly int ERR_MSP_HTTP_RELOGINFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_RELOGINFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETPROXYFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETPROXYFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETPROXYUSERNAMEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETPROXYUSERNAMEFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETPROXYPASSWORDFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETPROXYPASSWORDFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETHTTPUSERNAMEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETHTTPUSERNAMEFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETHTTPPASSWORDFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETHTTPPASSWORDFAILED_get();
  public static readonly int ERR_MSP_HTTP_SETREDIRECTFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SETREDIRECTFAILED_get();
  public static readonly int ERR_MSP_HTTP_NORESPONSE = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_NORESPONSE_get();
  public static readonly int ERR_MSP_HTTP_QUERYSTATUSFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_QUERYSTATUSFAILED_get();
  public static readonly int ERR_MSP_HTTP_OPENSESSIONFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_OPENSESSIONFAILED_get();
  public static readonly int ERR_MSP_HTTP_OPENCONNECTIONFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_OPENCONNECTIONFAILED_get();
  public static readonly int ERR_MSP_HTTP_OPENREQUESTFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_OPENREQUESTFAILED_get();
  public static readonly int ERR_MSP_HTTP_CLOSESESSIONFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_CLOSESESSIONFAILED_get();
  public static readonly int ERR_MSP_HTTP_CLOSECONNECTIONFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_CLOSECONNECTIONFAILED_get();
  public static readonly int ERR_MSP_HTTP_CLOSEREQUESTFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_CLOSEREQUESTFAILED_get();
  public static readonly int ERR_MSP_HTTP_ABORTEDBYUSER = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_ABORTEDBYUSER_get();
  public static readonly int ERR_MSP_HTTP_MAXCONECTIONSFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_MAXCONECTIONSFAILED_get();
  public static readonly int ERR_MSP_HTTP_MAXCONECTIONS10FAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_MAXCONECTIONS10FAILED_get();
  public static readonly int ERR_MSP_HTTP_READRESPONSEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_READRESPONSEFAILED_get();
  public static readonly int ERR_MSP_HTTP_SENDREQUESTFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SENDREQUESTFAILED_get();
  public static readonly int ERR_MSP_HTTP_QUERYDATAFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_QUERYDATAFAILED_get();
  public static readonly int ERR_MSP_HTTP_READDATAFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_READDATAFAILED_get();
  public static readonly int ERR_MSP_HTTP_GETPROXYFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_GETPROXYFAILED_get();
  public static readonly int ERR_MSP_HTTP_BADHTTPSTATUS = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_BADHTTPSTATUS_get();
  public static readonly int ERR_MSP_HTTP_ERROR = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_ERROR_get();
  public static readonly int ERR_MSP_HTTP_SESSIONALREADYOPEN = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_SESSIONALREADYOPEN_get();
  public static readonly int ERR_MSP_HTTP_GETRESULTSFILENAME = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_GETRESULTSFILENAME_get();
  public static readonly int ERR_MSP_HTTP_DOWNLOADFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_DOWNLOADFAILED_get();
  public static readonly int ERR_MSP_HTTP_HEADERFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_HEADERFAILED_get();
  public static readonly int ERR_MSP_HTTP_GETSEARCHSTAGE = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_GETSEARCHSTAGE_get();
  /// <summary>
  /// Because these are static readonly rather than const, other assemblies read the value at run
  /// time instead of copying it into their own compiled code. A native library with different
  /// numbers is therefore picked up without recompiling callers.
  /// </summary>
  public static readonly int ERR_MSP_CACHE_OPENFAILED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_OPENFAILED_get();
  public static readonly int ERR_MSP_CACHE_READFAILED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_READFAILED_get();
  public static readonly int ERR_MSP_CACHE_INVALIDFORMAT = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_INVALIDFORMAT_get();
  public static readonly int ERR_MSP_CACHE_SIGNATUREINVALID = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_SIGNATUREINVALID_get();
  public static readonly int ERR_MSP_CACHE_DATAOFFSETINVALID = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_DATAOFFSETINVALID_get();
  public static readonly int ERR_MSP_CACHE_FILESEEKFAILED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_FILESEEKFAILED_get();
  public static readonly int ERR_MSP_CACHE_INVALIDVERSION = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_INVALIDVERSION_get();
  public static readonly int ERR_MSP_CACHE_INVALIDSTREAMID = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_INVALIDSTREAMID_get();
  public static readonly int ERR_MSP_CACHE_INVALIDSTREAMPOSITION = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_INVALIDSTREAMPOSITION_get();
  public static readonly int ERR_MSP_CACHE_DUPLICATESTREAMID = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_DUPLICATESTREAMID_get();
  public static readonly int ERR_MSP_CACHE_WRITEFAILED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_WRITEFAILED_get();
  public static readonly int ERR_MSP_CACHE_STREAMNOTFOUND = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_STREAMNOTFOUND_get();
  public static readonly int ERR_MSP_CACHE_WRITETRUNCATED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_WRITETRUNCATED_get();
  public static readonly int ERR_MSP_CACHE_MODIFYREADONLYMODE = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_MODIFYREADONLYMODE_get();
  public static readonly int ERR_MSP_CACHE_MODIFYCLOSED = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_MODIFYCLOSED_get();
  public static readonly int ERR_MSP_CACHE_UNINITIALISEDSTREAM = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_UNINITIALISEDSTREAM_get();
  public static readonly int ERR_MSP_CACHE_SLREF_UPDATE = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_SLREF_UPDATE_get();
  public static readonly int ERR_MSP_CACHE_PROT_NUMPEPTIDES_RELOAD = msparserPINVOKE.ms_errs_ERR_MSP_CACHE_PROT_NUMPEPTIDES_RELOAD_get();
  public static readonly int ERR_MSP_HTTP_XMLUPLOADFAILED = msparserPINVOKE.ms_errs_ERR_MSP_HTTP_XMLUPLOADFAILED_get();
  public static readonly int ERR_MSP_NIST_MSP_INVALID_LINE = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MSP_INVALID_LINE_get();
  public static readonly int ERR_MSP_NIST_MSP_MISSING_PARAMETER = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MSP_MISSING_PARAMETER_get();
  public static readonly int ERR_MSP_NIST_MSP_NO_SPECTRA = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MSP_NO_SPECTRA_get();
  public static readonly int ERR_MSP_NIST_MSP_NO_CREATE_CDB = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MSP_NO_CREATE_CDB_get();
  public static readonly int ERR_MSP_NIST_MSP_INCONSISTENT_MODS = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MSP_INCONSISTENT_MODS_get();
  public static readonly int ERR_MSP_NIST_FAILED_TO_LOAD_ENTRY = msparserPINVOKE.ms_errs_ERR_MSP_NIST_FAILED_TO_LOAD_ENTRY_get();
  public static readonly int ERR_MSP_NIST_SAVE_ZERO_SPECTRA = msparserPINVOKE.ms_errs_ERR_MSP_NIST_SAVE_ZERO_SPECTRA_get();
  public static readonly int ERR_MSP_NIST_NO_PEAKS_IN_SPECTRUM = msparserPINVOKE.ms_errs_ERR_MSP_NIST_NO_PEAKS_IN_SPECTRUM_get();
  public static readonly int ERR_MSP_NIST_CANNOT_ANNOTATE_PEAK = msparserPINVOKE.ms_errs_ERR_MSP_NIST_CANNOT_ANNOTATE_PEAK_get();
  public static readonly int ERR_MSP_NIST_INDEX_OUT_OF_RANGE = msparserPINVOKE.ms_errs_ERR_MSP_NIST_INDEX_OUT_OF_RANGE_get();
  public static readonly int ERR_MSP_NIST_NO_PRECURSOR_MZ_VALUE = msparserPINVOKE.ms_errs_ERR_MSP_NIST_NO_PRECURSOR_MZ_VALUE_get();
  public static readonly int ERR_MSP_NIST_MODIFICATION_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_NIST_MODIFICATION_NOT_FOUND_get();
  public static readonly int ERR_MSP_XHUNTER_WRONG_FORMAT = msparserPINVOKE.ms_errs_ERR_MSP_XHUNTER_WRONG_FORMAT_get();
  /// <summary>
  /// Names drop the MSP part again here. Nothing in this class orders or ranges the values, so a
  /// code should never be tested by comparing it with neighbouring fields using &lt; or &gt;.
  /// </summary>
  public static readonly int ERR_RESFILE_INVALID_DB_TYPE = msparserPINVOKE.ms_errs_ERR_RESFILE_INVALID_DB_TYPE_get();
  public static readonly int ERR_RESFILE_LINKED_SITES = msparserPINVOKE.ms_errs_ERR_RESFILE_LINKED_SITES_get();
  public static readonly int ERR_RESFILE_LOOPLINKED_SITES = msparserPINVOKE.ms_errs_ERR_RESFILE_LOOPLINKED_SITES_get();
  public static readonly int ERR_RESFILE_MISSING_QEXP = msparserPINVOKE.ms_errs_ERR_RESFILE_MISSING_QEXP_get();
  public static readonly int ERR_RESFILE_FUTURE_VERSION = msparserPINVOKE.ms_errs_ERR_RESFILE_FUTURE_VERSION_get();
  public static readonly int ERR_MSP_SL_SCORING_MODEL_FAIL = msparserPINVOKE.ms_errs_ERR_MSP_SL_SCORING_MODEL_FAIL_get();
  public static readonly int ERR_MSP_SL_SCORING_MODEL_WARN = msparserPINVOKE.ms_errs_ERR_MSP_SL_SCORING_MODEL_WARN_get();
  public static readonly int ERR_MSP_TARGET_FDR_FAILED_FOR_ET = msparserPINVOKE.ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_ET_get();
  public static readonly int ERR_MSP_CLOSEST_FDR_FOR_ET = msparserPINVOKE.ms_errs_ERR_MSP_CLOSEST_FDR_FOR_ET_get();
  public static readonly int ERR_MSP_DIFFERENT_1ST_PASS_THR_ET = msparserPINVOKE.ms_errs_ERR_MSP_DIFFERENT_1ST_PASS_THR_ET_get();
  public static readonly int ERR_MSP_TARGET_FDR_FAILED_FOR_FIRST_PASS = msparserPINVOKE.ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_FIRST_PASS_get();
  public static readonly int ERR_MSP_CLOSEST_FDR_FOR_FIRST_PASS = msparserPINVOKE.ms_errs_ERR_MSP_CLOSEST_FDR_FOR_FIRST_PASS_get();
  public static readonly int ERR_MSP_QUANT_CDB_MATCH_STREAM = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_CDB_MATCH_STREAM_get();
  public static readonly int ERR_MSP_QUANT_CDB_MISSING_KEY = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_CDB_MISSING_KEY_get();
  public static readonly int ERR_MSP_QUANT_MISSING_COMPONENT = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_MISSING_COMPONENT_get();
  public static readonly int ERR_MSP_QUANT_FAIL_LOAD_PEPTIDE = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_FAIL_LOAD_PEPTIDE_get();
  public static readonly int ERR_MSP_QUANT_EMPTY_REF_ACCESSION = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_EMPTY_REF_ACCESSION_get();
  public static readonly int ERR_MSP_QUANT_ACCESSION_NOT_FOUND = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_ACCESSION_NOT_FOUND_get();
  public static readonly int ERR_MSP_QUANT_INVALID_REF_AMOUNT = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_INVALID_REF_AMOUNT_get();
  public static readonly int ERR_MSP_QUANT_FAIL_LOAD_MATCH = msparserPINVOKE.ms_errs_ERR_MSP_QUANT_FAIL_LOAD_MATCH_get();
  public static readonly int ERR_MSP_CROSSLINKING_FAILEDLOAD = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_FAILEDLOAD_get();
  public static readonly int ERR_MSP_CROSSLINKING_FAILEDSAVE = msparserPINVOKE.ms_errs_ERR_MSP_CROSSLINKING_FAILEDSAVE_get();
  /// <summary>
  /// Some of these names contain DEBUG or PROGRESS, which changes neither their type nor how they
  /// load. Whether a message with one of these numbers would be logged can be asked for a given
  /// number through willMessageBeLogged.
  /// </summary>
  public static readonly int ERR_MSP_IMPUTATION_FAIL = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_FAIL_get();
  public static readonly int ERR_MSP_IMPUTATION_WARNING = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_WARNING_get();
  public static readonly int ERR_MSP_IMPUTATION_DEBUG1 = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_DEBUG1_get();
  public static readonly int ERR_MSP_IMPUTATION_DEBUG2 = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_DEBUG2_get();
  public static readonly int ERR_MSP_IMPUTATION_DEBUG3 = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_DEBUG3_get();
  public static readonly int ERR_MSP_IMPUTATION_CONSTRUCTOR = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_CONSTRUCTOR_get();
  public static readonly int ERR_MSP_IMPUTATION_VARIABLE = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_VARIABLE_get();
  public static readonly int ERR_MSP_IMPUTATION_NO_RATIOS_PROTEIN = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PROTEIN_get();
  public static readonly int ERR_MSP_IMPUTATION_NO_RATIOS_PEPTIDE = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PEPTIDE_get();
  public static readonly int ERR_MSP_IMPUTATION_NO_TIMES = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_NO_TIMES_get();
  public static readonly int ERR_MSP_IMPUTATION_EMPTY_DATA = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_EMPTY_DATA_get();
  public static readonly int ERR_MSP_IMPUTATION_KNN_BLANK_ROW = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_KNN_BLANK_ROW_get();
  public static readonly int ERR_MSP_IMPUTATION_FIXED_PROGRESS = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_FIXED_PROGRESS_get();
  public static readonly int ERR_MSP_IMPUTATION_AVERAGE_PROGRESS = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_AVERAGE_PROGRESS_get();
  public static readonly int ERR_MSP_IMPUTATION_KNN_PROGRESS = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_KNN_PROGRESS_get();
  public static readonly int ERR_MSP_IMPUTATION_MISSFOR_PROGRESS = msparserPINVOKE.ms_errs_ERR_MSP_IMPUTATION_MISSFOR_PROGRESS_get();
  /// <summary>
  /// Loaded like every other code, as the final native call of the type initialiser. This class
  /// does not use it to bound or validate error numbers.
  /// </summary>
  public static readonly int ERR_MSP_LASTONE = msparserPINVOKE.ms_errs_ERR_MSP_LASTONE_get();
}

}

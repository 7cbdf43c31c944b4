/*
 * Wraps a native logging object behind a pointer held in a HandleRef, and forwards every query to
 * msparserPINVOKE entry points, casting the integers that come back to managed enums. A wrapper
 * either owns its native object or only borrows it. An owning wrapper deletes the native object
 * when Dispose or the finalizer runs, while a borrowing one only forgets the pointer. swigRelease
 * turns an owning wrapper into a bare handle so ownership can move elsewhere. Message numbers are
 * exposed as static readonly ints read from the native library, the same int type the msgNum
 * parameters of the query methods take.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// Disposable because it may own native memory that the garbage collector cannot free. Ownership is
/// decided once, at construction, and can afterwards only be given up, either by swigRelease or by
/// disposal, never gained back.
/// </summary>
public class ms_log : IDisposable {
	/// <summary>
	/// True when this wrapper is responsible for deleting the native object. It is protected so
	/// derived wrappers can read or clear it. Dispose(bool) and swigRelease both set it to false
	/// before they hand the pointer anywhere, so the delete can run at most once per wrapper.
	/// </summary>
	protected bool swigCMemOwn;
	/// <summary>
	/// Pairs the native pointer with this wrapper. While a native call holds the HandleRef, the
	/// wrapper stays reachable, so the finalizer cannot delete the object in the middle of that
	/// call. After disposal it holds IntPtr.Zero with no wrapper attached.
	/// </summary>
	private HandleRef swigCPtr;

	/// <summary>
	/// Internal, so wrappers are built only inside this assembly from an existing native pointer.
	/// With cMemoryOwn false, for example for an object owned by another native structure,
	/// disposing this wrapper never deletes it.
	/// </summary>
	internal ms_log(IntPtr cPtr, bool cMemoryOwn) {
	  swigCMemOwn = cMemoryOwn;
	  swigCPtr = new HandleRef(this, cPtr);
	}

	/// <summary>
	/// Lets other wrapper code pass an ms_log to native calls. A null wrapper maps to a zero
	/// pointer instead of throwing, so native code receives a null object. A disposed wrapper also
	/// yields a zero pointer, because Dispose replaces swigCPtr.
	/// </summary>
	internal static HandleRef getCPtr(ms_log obj) {
	  return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
	}

	/// <summary>
	/// Hands the native pointer over to a new owner and leaves this wrapper empty. The order
	/// matters: the handle is copied first, ownership is cleared, and only then is Dispose called.
	/// </summary>
	internal static HandleRef swigRelease(ms_log obj) {
	  if (obj != null) {
		// Releasing a borrowed object would let two parties think they own it, so a non-owning
		// wrapper throws instead. Nothing has changed yet when the exception is thrown, so the
		// wrapper stays usable.
		if (!obj.swigCMemOwn)
		  throw new ApplicationException("Cannot release ownership as memory is not owned");
		HandleRef ptr = obj.swigCPtr;
		// Clearing the flag first makes the following Dispose skip delete_ms_log. Dispose then
		// only zeroes swigCPtr, and the native object survives for the new owner.
		obj.swigCMemOwn = false;
		obj.Dispose();
		// Returns the copy taken before Dispose. The wrapper itself now holds IntPtr.Zero, so its
		// later calls reach native code with a null object.
		return ptr;
	  } else {
		// A null wrapper releases nothing. The caller gets a zero pointer, mirroring getCPtr.
		return new HandleRef(null, IntPtr.Zero);
	  }
	}

	/// <summary>
	/// Safety net for owning wrappers that were never disposed. It runs on the finalizer thread,
	/// and Dispose(bool) makes no use of its argument, so it takes the same path as an explicit
	/// Dispose.
	/// </summary>
	~ms_log() {
	  Dispose(false);
	}

	/// <summary>
	/// Frees the native object now if this wrapper owns it. Calling it more than once does nothing
	/// after the first call, because the first call zeroes the handle.
	/// </summary>
	public void Dispose() {
	  Dispose(true);
	  // After an explicit Dispose there is nothing left for the finalizer to do, so it is
	  // suppressed to avoid a second, empty pass through the lock.
	  GC.SuppressFinalize(this);
	}

  /// <summary>
  /// Shared by Dispose, the finalizer and swigRelease. Example: an owning wrapper first clears
  /// swigCMemOwn, then calls delete_ms_log, then zeroes the handle. A borrowing wrapper skips
  /// straight to zeroing the handle.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    // Locks on the wrapper itself so two threads cannot both see a non-zero handle and delete the
    // same native object twice. Outside code that locks on the same instance will contend with
    // this lock.
    lock(this) {
      // A zero handle means the wrapper was already disposed or released, or was built from a null
      // pointer; in each case the method does nothing.
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          // The flag is cleared before the delete call, so a re-entrant or repeated dispose cannot
          // reach the delete a second time.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_log(swigCPtr);
        }
        // Zeroing the handle drops the reference to the wrapper held inside the old HandleRef, and
        // marks the wrapper as disposed for the check above.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Severity levels, numbered from 1 for sev_fatal to 6 for sev_debug3. No member has the value 0,
  /// so default(msg_sev) is not a named member. A C# cast from an out-of-range native int still
  /// succeeds and yields an unnamed value.
  /// </summary>
  public
  enum msg_sev {
  	sev_fatal = 1,
  	sev_warn = 2,
  	sev_info = 3,
  	sev_debug1 = 4,
  	sev_debug2 = 5,
  	sev_debug3 = 6
  }

  /// <summary>
  /// Reads the current level from the native object and casts it straight to msg_sev without range
  /// checking. It is the only virtual query here, so a derived wrapper can override it.
  /// </summary>
  public virtual ms_log.msg_sev getLoggingLevel() {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_log_getLoggingLevel(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Asks the native side whether a message with this number would pass the current logging
  /// settings. Callers can use it to skip building costly arguments for a message that would be
  /// dropped.
  /// </summary>
  public bool willMessageBeLogged(int msgNum) {
    bool ret = msparserPINVOKE.ms_log_willMessageBeLogged(swigCPtr, msgNum);
    return ret;
  }

  /// <summary>
  /// Takes the severity as a native pointer wrapper, not a msg_sev value.
  /// SWIGTYPE_p_quasanix__ms_log__msg_sev.getCPtr converts it to a handle for the call, and the
  /// returned native string is marshalled into a managed string.
  /// </summary>
  public string _lookUpMsg(int msgNum, SWIGTYPE_p_quasanix__ms_log__msg_sev severity) {
    string ret = msparserPINVOKE.ms_log__lookUpMsg(swigCPtr, msgNum, SWIGTYPE_p_quasanix__ms_log__msg_sev.getCPtr(severity));
    // This is the only query in the class that checks for a pending exception. An error raised on
    // the native side during the lookup is stored there and rethrown here, after the call has
    // returned but before the string is handed back.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the fixed severity of the given message number, as opposed to getLoggingLevel, which
  /// returns the current threshold. The native int is cast without checking that it lies between 1
  /// and 6.
  /// </summary>
  public ms_log.msg_sev getMessageSeverity(int msgNum) {
    ms_log.msg_sev ret = (ms_log.msg_sev)msparserPINVOKE.ms_log_getMessageSeverity(swigCPtr, msgNum);
    return ret;
  }

  /// <summary>
  /// Maps a message number to its source category, typed by ms_loggingmonitor.Source_e. As with the
  /// other queries, the native int is cast without checking that it names a member of that enum.
  /// </summary>
  public ms_loggingmonitor.Source_e getMessageSource(int msgNum) {
    ms_loggingmonitor.Source_e ret = (ms_loggingmonitor.Source_e)msparserPINVOKE.ms_log_getMessageSource(swigCPtr, msgNum);
    return ret;
  }

  /// <summary>
  /// Each message number is fetched once from the native library by its own getter when the type
  /// initializer runs, not fixed at compile time. Because they are readonly fields and not
  /// constants, they cannot be used as switch case labels or attribute arguments; compare against
  /// the fields, not literal numbers.
  /// </summary>
  public readonly static int LOGMSG_DBG1_NUM_PROCESSOR_GROUPS = msparserPINVOKE.ms_log_LOGMSG_DBG1_NUM_PROCESSOR_GROUPS_get();
  public readonly static int LOGMSG_DBG3_HWLOC_TREE = msparserPINVOKE.ms_log_LOGMSG_DBG3_HWLOC_TREE_get();
  public readonly static int LOGMSG_DBG3_HWLOC_GROUPS = msparserPINVOKE.ms_log_LOGMSG_DBG3_HWLOC_GROUPS_get();
  public readonly static int LOGMSG_DBG3_AUTO_DETECT_NUM_THREAD = msparserPINVOKE.ms_log_LOGMSG_DBG3_AUTO_DETECT_NUM_THREAD_get();
  public readonly static int LOGMSG_DBG3_CALL_GET_CHIP_MFCTR = msparserPINVOKE.ms_log_LOGMSG_DBG3_CALL_GET_CHIP_MFCTR_get();
  public readonly static int LOGMSG_DBG3_PROCESSOR_NAME = msparserPINVOKE.ms_log_LOGMSG_DBG3_PROCESSOR_NAME_get();
  public readonly static int LOGMSG_DBG3_BINDING_PROCESSORS = msparserPINVOKE.ms_log_LOGMSG_DBG3_BINDING_PROCESSORS_get();
  public readonly static int LOGMSG_DBG3_BINDING_THREAD = msparserPINVOKE.ms_log_LOGMSG_DBG3_BINDING_THREAD_get();
  public readonly static int LOGMSG_DBG2_NUM_CONFIG_MISMATCH = msparserPINVOKE.ms_log_LOGMSG_DBG2_NUM_CONFIG_MISMATCH_get();
  public readonly static int LOGMSG_DBG2_NUM_ONLINE_MISMATCH = msparserPINVOKE.ms_log_LOGMSG_DBG2_NUM_ONLINE_MISMATCH_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_NUM_ON_SYS = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_NUM_ON_SYS_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_NUM_AVAIL = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_NUM_AVAIL_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_NUM_GROUPS = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_NUM_GROUPS_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_NAME = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_NAME_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_PROC_AFFINITY = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_PROC_AFFINITY_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_USE_PROCESSES = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_USE_PROCESSES_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_NUM_PHYSICAL = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_NUM_PHYSICAL_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_LOGI_PER_PHYS = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_LOGI_PER_PHYS_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_CORE_PER_PHYS = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_CORE_PER_PHYS_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_GETAUTODETECT = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_GETAUTODETECT_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_MT_NAME = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_MT_NAME_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_MT_STATUS = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_MT_STATUS_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_TABLE_TITLE = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_TABLE_TITLE_get();
  public readonly static int LOGMSG_DBG2_CPU_INF_TABLE_LINE = msparserPINVOKE.ms_log_LOGMSG_DBG2_CPU_INF_TABLE_LINE_get();
  /// <summary>
  /// The LOGMSG_INST_ numbers follow. They are initialized in source order, in the same pass as
  /// every other field here, and cost one native call each.
  /// </summary>
  public readonly static int LOGMSG_INST_LOGICALPERPHYSICALCPU = msparserPINVOKE.ms_log_LOGMSG_INST_LOGICALPERPHYSICALCPU_get();
  public readonly static int LOGMSG_INST_NUMTHREADS = msparserPINVOKE.ms_log_LOGMSG_INST_NUMTHREADS_get();
  public readonly static int LOGMSG_INST_NOTMASCOTDATOK = msparserPINVOKE.ms_log_LOGMSG_INST_NOTMASCOTDATOK_get();
  public readonly static int LOGMSG_INST_MASCOTDATOK = msparserPINVOKE.ms_log_LOGMSG_INST_MASCOTDATOK_get();
  public readonly static int LOGMSG_INST_APPENDTAXONOMY = msparserPINVOKE.ms_log_LOGMSG_INST_APPENDTAXONOMY_get();
  public readonly static int LOGMSG_INST_ADDINGDATABASE = msparserPINVOKE.ms_log_LOGMSG_INST_ADDINGDATABASE_get();
  public readonly static int LOGMSG_INST_CHANGEDBTAXONOMY = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGEDBTAXONOMY_get();
  public readonly static int LOGMSG_INST_APPENDPARSERULE = msparserPINVOKE.ms_log_LOGMSG_INST_APPENDPARSERULE_get();
  public readonly static int LOGMSG_INST_ADDOPTIONSSECTION = msparserPINVOKE.ms_log_LOGMSG_INST_ADDOPTIONSSECTION_get();
  public readonly static int LOGMSG_INST_SETOPTIONSSECTION = msparserPINVOKE.ms_log_LOGMSG_INST_SETOPTIONSSECTION_get();
  public readonly static int LOGMSG_INST_CLUSTERSECTION = msparserPINVOKE.ms_log_LOGMSG_INST_CLUSTERSECTION_get();
  public readonly static int LOGMSG_INST_NOSUBCLUSTERSET = msparserPINVOKE.ms_log_LOGMSG_INST_NOSUBCLUSTERSET_get();
  public readonly static int LOGMSG_INST_CHANGEPARSERULE = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGEPARSERULE_get();
  public readonly static int LOGMSG_INST_SAVEDPOSTINSTALLFILE = msparserPINVOKE.ms_log_LOGMSG_INST_SAVEDPOSTINSTALLFILE_get();
  public readonly static int LOGMSG_INST_FAILSAVEPOSTINSTALLFILE = msparserPINVOKE.ms_log_LOGMSG_INST_FAILSAVEPOSTINSTALLFILE_get();
  public readonly static int LOGMSG_INST_REMOVEOPTIONSSECTION = msparserPINVOKE.ms_log_LOGMSG_INST_REMOVEOPTIONSSECTION_get();
  public readonly static int LOGMSG_INST_CHANGEPERCOLATORFEATS = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGEPERCOLATORFEATS_get();
  public readonly static int LOGMSG_INST_CHANGEPROTFAMILYSWITCH = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGEPROTFAMILYSWITCH_get();
  public readonly static int LOGMSG_INST_CHANGEPERCOLATORUSERT = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGEPERCOLATORUSERT_get();
  public readonly static int LOGMSG_INST_CHANGESPLITNUMOFQUERIES = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGESPLITNUMOFQUERIES_get();
  public readonly static int LOGMSG_INST_CHANGESPLITDATAFILESIZE = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGESPLITDATAFILESIZE_get();
  public readonly static int LOGMSG_INST_CHANGERESULTSCACHE = msparserPINVOKE.ms_log_LOGMSG_INST_CHANGERESULTSCACHE_get();
  /// <summary>
  /// LOGMSG_HTTP_ message numbers, fetched the same way as the ones above.
  /// </summary>
  public readonly static int LOGMSG_HTTP_URLSTRING = msparserPINVOKE.ms_log_LOGMSG_HTTP_URLSTRING_get();
  public readonly static int LOGMSG_HTTP_QUERYSTATUSRESULT = msparserPINVOKE.ms_log_LOGMSG_HTTP_QUERYSTATUSRESULT_get();
  public readonly static int LOGMSG_HTTP_MAXCONECTIONSFAILED = msparserPINVOKE.ms_log_LOGMSG_HTTP_MAXCONECTIONSFAILED_get();
  public readonly static int LOGMSG_HTTP_MAXCONECTIONS10FAILED = msparserPINVOKE.ms_log_LOGMSG_HTTP_MAXCONECTIONS10FAILED_get();
  public readonly static int LOGMSG_HTTP_GETRETURNSTRING = msparserPINVOKE.ms_log_LOGMSG_HTTP_GETRETURNSTRING_get();
  /// <summary>
  /// LOGMSG_CUSTQUANT_ numbers. They are separate fields from the LOGMSG_QUANT_ group below, and
  /// each comes from its own native getter.
  /// </summary>
  public readonly static int LOGMSG_CUSTQUANT_ADD_QUANT_KEY = msparserPINVOKE.ms_log_LOGMSG_CUSTQUANT_ADD_QUANT_KEY_get();
  public readonly static int LOGMSG_CUSTQUANT_REMOVE_ALL_KEY = msparserPINVOKE.ms_log_LOGMSG_CUSTQUANT_REMOVE_ALL_KEY_get();
  public readonly static int LOGMSG_CUSTQUANT_REMOVE_KEY = msparserPINVOKE.ms_log_LOGMSG_CUSTQUANT_REMOVE_KEY_get();
  /// <summary>
  /// LOGMSG_QUANT_ numbers. Several come in START and FINISH pairs, which are separate numbers, so
  /// each half of a pair must be tested on its own with willMessageBeLogged.
  /// </summary>
  public readonly static int LOGMSG_QUANT_START_UPDATE_PROT_MATCHES = msparserPINVOKE.ms_log_LOGMSG_QUANT_START_UPDATE_PROT_MATCHES_get();
  public readonly static int LOGMSG_QUANT_FINISH_UPDATE_PROT_MATCHES = msparserPINVOKE.ms_log_LOGMSG_QUANT_FINISH_UPDATE_PROT_MATCHES_get();
  public readonly static int LOGMSG_QUANT_START_CALC_COMPLETE = msparserPINVOKE.ms_log_LOGMSG_QUANT_START_CALC_COMPLETE_get();
  public readonly static int LOGMSG_QUANT_FINISH_CALC_COMPLETE = msparserPINVOKE.ms_log_LOGMSG_QUANT_FINISH_CALC_COMPLETE_get();
  public readonly static int LOGMSG_QUANT_START_LOAD_CDB = msparserPINVOKE.ms_log_LOGMSG_QUANT_START_LOAD_CDB_get();
  public readonly static int LOGMSG_QUANT_FINISH_LOAD_CDB = msparserPINVOKE.ms_log_LOGMSG_QUANT_FINISH_LOAD_CDB_get();
  public readonly static int LOGMSG_QUANT_LOAD_PEP_STATUS_MATCHES = msparserPINVOKE.ms_log_LOGMSG_QUANT_LOAD_PEP_STATUS_MATCHES_get();
  public readonly static int LOGMSG_QUANT_LOADING_MATCHES = msparserPINVOKE.ms_log_LOGMSG_QUANT_LOADING_MATCHES_get();
  public readonly static int LOGMSG_QUANT_UPDATING_PEP_EVIDENCE = msparserPINVOKE.ms_log_LOGMSG_QUANT_UPDATING_PEP_EVIDENCE_get();
  public readonly static int LOGMSG_QUANT_REAPPLY_THRESHOLDS = msparserPINVOKE.ms_log_LOGMSG_QUANT_REAPPLY_THRESHOLDS_get();
  public readonly static int LOGMSG_QUANT_UPDATE_EXCLUDED_MATCHES = msparserPINVOKE.ms_log_LOGMSG_QUANT_UPDATE_EXCLUDED_MATCHES_get();
  public readonly static int LOGMSG_QUANT_CALC_COMPLETE_ON_MERGED = msparserPINVOKE.ms_log_LOGMSG_QUANT_CALC_COMPLETE_ON_MERGED_get();
  public readonly static int LOGMSG_QUANT_REMATCHING_INFERRED = msparserPINVOKE.ms_log_LOGMSG_QUANT_REMATCHING_INFERRED_get();
  public readonly static int LOGMSG_QUANT_EXCLUDING_PEPTIDE = msparserPINVOKE.ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_get();
  public readonly static int LOGMSG_QUANT_EXCLUDING_PEPTIDE_LESSTHAN = msparserPINVOKE.ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_LESSTHAN_get();
  public readonly static int LOGMSG_QUANT_EXCLUDING_PEPTIDE_GREATHAN = msparserPINVOKE.ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_GREATHAN_get();
  public readonly static int LOGMSG_QUANT_REMOVE_MATCH_NO_EVIDENCE = msparserPINVOKE.ms_log_LOGMSG_QUANT_REMOVE_MATCH_NO_EVIDENCE_get();
  public readonly static int LOGMSG_QUANT_REMOVE_INFERRED_MATCH = msparserPINVOKE.ms_log_LOGMSG_QUANT_REMOVE_INFERRED_MATCH_get();
  public readonly static int LOGMSG_QUANT_ADDING_PROTEIN_HIT = msparserPINVOKE.ms_log_LOGMSG_QUANT_ADDING_PROTEIN_HIT_get();
  public readonly static int LOGMSG_QUANT_ADDED_PROTEIN_HIT = msparserPINVOKE.ms_log_LOGMSG_QUANT_ADDED_PROTEIN_HIT_get();
  public readonly static int LOGMSG_QUANT_OPENING_CACHE_FILE = msparserPINVOKE.ms_log_LOGMSG_QUANT_OPENING_CACHE_FILE_get();
  public readonly static int LOGMSG_QUANT_CLOSING_CACHE_FILE = msparserPINVOKE.ms_log_LOGMSG_QUANT_CLOSING_CACHE_FILE_get();
  public readonly static int LOGMSG_QUANT_START_REORDER_AFTER_MERGE = msparserPINVOKE.ms_log_LOGMSG_QUANT_START_REORDER_AFTER_MERGE_get();
  public readonly static int LOGMSG_QUANT_FINISH_REORDER_AFTER_MERGE = msparserPINVOKE.ms_log_LOGMSG_QUANT_FINISH_REORDER_AFTER_MERGE_get();
  public readonly static int LOGMSG_QUANT_MERGE_COMPONENT_INCONSIST = msparserPINVOKE.ms_log_LOGMSG_QUANT_MERGE_COMPONENT_INCONSIST_get();
  public readonly static int LOGMSG_QUANT_MERGE_COMPONENT_DUPE_FI = msparserPINVOKE.ms_log_LOGMSG_QUANT_MERGE_COMPONENT_DUPE_FI_get();
  public readonly static int LOGMSG_QUANT_MERGE_COMPONENT_SUCCESS = msparserPINVOKE.ms_log_LOGMSG_QUANT_MERGE_COMPONENT_SUCCESS_get();
  public readonly static int LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE = msparserPINVOKE.ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE_get();
  public readonly static int LOGMSG_QUANT_RT_OFFSET_LOOKUP = msparserPINVOKE.ms_log_LOGMSG_QUANT_RT_OFFSET_LOOKUP_get();
  public readonly static int LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE1 = msparserPINVOKE.ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE1_get();
  public readonly static int LOGMSG_MATRIX_OUTPUT_VALS = msparserPINVOKE.ms_log_LOGMSG_MATRIX_OUTPUT_VALS_get();
  /// <summary>
  /// LOGMSG_AAHELPER_ numbers. The REJECT and ADD names come in pairs of distinct numbers, and each
  /// may carry its own severity, which getMessageSeverity reports.
  /// </summary>
  public readonly static int LOGMSG_AAHELPER_CFR_NUM_FRAGMENTS = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_NUM_FRAGMENTS_get();
  public readonly static int LOGMSG_AAHELPER_REGULAR_ION_REJECT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_REGULAR_ION_REJECT_get();
  public readonly static int LOGMSG_AAHELPER_REGULAR_ION_ADD = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_REGULAR_ION_ADD_get();
  public readonly static int LOGMSG_AAHELPER_REGULAR_PRIME_ION_REJECT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_REJECT_get();
  public readonly static int LOGMSG_AAHELPER_REGULAR_PRIME_ION_ADD = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_ADD_get();
  public readonly static int LOGMSG_AAHELPER_IMMONIUM_ION_REJECT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_REJECT_get();
  public readonly static int LOGMSG_AAHELPER_IMMONIUM_ION_ADD = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_ADD_get();
  public readonly static int LOGMSG_AAHELPER_INTERNAL_ION_REJECT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_INTERNAL_ION_REJECT_get();
  public readonly static int LOGMSG_AAHELPER_INTERNAL_ION_ADD = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_INTERNAL_ION_ADD_get();
  public readonly static int LOGMSG_AAHELPER_CROSSLINKED_START = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CROSSLINKED_START_get();
  public readonly static int LOGMSG_AAHELPER_MULTINL_INDICES = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_MULTINL_INDICES_get();
  public readonly static int LOGMSG_AAHELPER_MASTER_NL_VALS = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_MASTER_NL_VALS_get();
  public readonly static int LOGMSG_AAHELPER_TOTAL_NL_VALS = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_TOTAL_NL_VALS_get();
  public readonly static int LOGMSG_AAHELPER_CUMULATIVE_MASS_NL = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CUMULATIVE_MASS_NL_get();
  public readonly static int LOGMSG_AAHELPER_SERIES_PARAMS = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_SERIES_PARAMS_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_MAX_REACHED = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_MAX_REACHED_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_SKIP_D_PRIME_RES = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_PRIME_RES_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_SKIP_D_RESIDUE = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_RESIDUE_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_SKIP_V_RESIDUE = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_V_RESIDUE_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_SKIP_W_PRIME_RES = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_PRIME_RES_get();
  public readonly static int LOGMSG_AAHELPER_CALC_MASS_SKIP_W_RESIDUE = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_RESIDUE_get();
  public readonly static int LOGMSG_AAHELPER_ETMOD_LOOKUP = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_ETMOD_LOOKUP_get();
  public readonly static int LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_INIT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_INIT_get();
  public readonly static int LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_ANYCHNG = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_ANYCHNG_get();
  public readonly static int LOGMSG_AAHELPER_CFR_START_FRAGMENTS = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_START_FRAGMENTS_get();
  public readonly static int LOGMSG_AAHELPER_CROSSLINKED_END = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CROSSLINKED_END_get();
  public readonly static int LOGMSG_AAHELPER_CFR_SET_QUANT_COMPONENT = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_SET_QUANT_COMPONENT_get();
  public readonly static int LOGMSG_AAHELPER_CFR_MASSES_VALUE = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_MASSES_VALUE_get();
  public readonly static int LOGMSG_AAHELPER_CFR_MOD_DELTA_AT_SITE = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_MOD_DELTA_AT_SITE_get();
  public readonly static int LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_LINKER = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_LINKER_get();
  public readonly static int LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_MONOLINK = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_MONOLINK_get();
  public readonly static int LOGMSG_AAHELPER_CFR_LOOPLINKING_MASK = msparserPINVOKE.ms_log_LOGMSG_AAHELPER_CFR_LOOPLINKING_MASK_get();
  /// <summary>
  /// LOGMSG_PROTINFER_ numbers, read one by one from native getters like every field in this class.
  /// </summary>
  public readonly static int LOGMSG_PROTINFER_FIND_FAMILY_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_FAMILY_START_get();
  public readonly static int LOGMSG_PROTINFER_FIND_FAMILY_QUEUE = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_FAMILY_QUEUE_get();
  public readonly static int LOGMSG_PROTINFER_FIND_FAMILY_REP_SEQS = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_FAMILY_REP_SEQS_get();
  public readonly static int LOGMSG_PROTINFER_PEPTIDE_MATRIX = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_PEPTIDE_MATRIX_get();
  public readonly static int LOGMSG_PROTINFER_FIND_FAMILY_END = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_FAMILY_END_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_START_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_PARENT_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_PARENT_LIST_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_LEAD_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_LEAD_LIST_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_DISCARDED_SL_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_DISCARDED_SL_LIST_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_MEMBER_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_MEMBER_LIST_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_LEAD_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_LEAD_LIST_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_SUBSET_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_SUBSET_LIST_get();
  public readonly static int LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_FREE_COUNT_ZERO = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_FREE_COUNT_ZERO_get();
  public readonly static int LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_NEXT = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_NEXT_get();
  public readonly static int LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_SUPERSET_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_SUPERSET_LIST_get();
  public readonly static int LOGMSG_PROTINFER_CHOOSE_NEXT_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_START_get();
  public readonly static int LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_EMPTY = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_EMPTY_get();
  public readonly static int LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_LIST = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_LIST_get();
  public readonly static int LOGMSG_PROTINFER_CHOOSE_NEXT_KEEP = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_KEEP_get();
  public readonly static int LOGMSG_PROTINFER_REMOVE_CONFLICTING_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_START_get();
  public readonly static int LOGMSG_PROTINFER_REMOVE_CONFLICTING_KEEP = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_KEEP_get();
  public readonly static int LOGMSG_PROTINFER_REMOVE_CONFLICTING_DISCARD = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_DISCARD_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_START_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_CREATE = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATE_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_CREATED = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATED_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_NO_PROTEINS = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NO_PROTEINS_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MINPROTEINSCORE = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MINPROTEINSCORE_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MAXHITS = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MAXHITS_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTPEPLEN = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTPEPLEN_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTSIGPEPLEN = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTSIGPEPLEN_get();
  public readonly static int LOGMSG_PROTINFER_SUBSET_STARTS_NEW_HIT = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SUBSET_STARTS_NEW_HIT_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_CHECKBOLD = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_CHECKBOLD_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_NEXT_PROTEIN = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NEXT_PROTEIN_get();
  public readonly static int LOGMSG_PROTINFER_SORT_BY_SCORE_DONE = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_DONE_get();
  public readonly static int LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_START_get();
  public readonly static int LOGMSG_PROTINFER_FIND_MATCHES_SUBSET_START = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_MATCHES_SUBSET_START_get();
  public readonly static int LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_END = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_END_get();
  public readonly static int LOGMSG_PROTINFER_CLUSTER_FROM_ACC = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_CLUSTER_FROM_ACC_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FROM_ACC = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FROM_ACC_get();
  public readonly static int LOGMSG_PROTINFER_SINGLETON_FROM_ACC = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_SINGLETON_FROM_ACC_get();
  /// <summary>
  /// LOGMSG_PEPSUM_GETHIT sits among the LOGMSG_PROTINFER_ fields, but it is read by its own getter
  /// like the rest; its position here says nothing about its numeric value.
  /// </summary>
  public readonly static int LOGMSG_PEPSUM_GETHIT = msparserPINVOKE.ms_log_LOGMSG_PEPSUM_GETHIT_get();
  public readonly static int LOGMSG_PROTINFER_NUM_PEPTIDES_IN_FAMILY = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_NUM_PEPTIDES_IN_FAMILY_get();
  public readonly static int LOGMSG_PROTINFER_GROUP_FAMILY_PULL_IN = msparserPINVOKE.ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_PULL_IN_get();
  public readonly static int LOGMSG_QUANT_HELPER_TEST_REQUIRED = msparserPINVOKE.ms_log_LOGMSG_QUANT_HELPER_TEST_REQUIRED_get();
  /// <summary>
  /// LOGMSG_REPORT_FUNCTION_ numbers. ENTRY, the ENTRY_WITH_ARGS variants, EXIT and EXIT_WITH are
  /// each distinct message numbers.
  /// </summary>
  public readonly static int LOGMSG_REPORT_FUNCTION_CALLED_BY = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_CALLED_BY_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_ENTRY = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_get();
  /// <summary>
  /// ARGS1 to ARGS4 are four separate numbers. A caller picks the field whose suffix matches how
  /// many arguments it reports.
  /// </summary>
  public readonly static int LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS1 = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS1_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS2 = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS2_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS3 = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS3_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS4 = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS4_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_EXIT = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_EXIT_get();
  public readonly static int LOGMSG_REPORT_FUNCTION_EXIT_WITH = msparserPINVOKE.ms_log_LOGMSG_REPORT_FUNCTION_EXIT_WITH_get();
  /// <summary>
  /// LOGMSG_RESFILE_APPEND is a single message number with no related fields in this class.
  /// </summary>
  public readonly static int LOGMSG_RESFILE_APPEND = msparserPINVOKE.ms_log_LOGMSG_RESFILE_APPEND_get();
  /// <summary>
  /// The threshold-related numbers that follow are, like every field in this class, plain ints and
  /// not members of msg_sev. Their severity comes only from getMessageSeverity at run time.
  /// </summary>
  public readonly static int LOGMSG_GET_THRESHOLD_FOR_FIRST_PASS_FDR = msparserPINVOKE.ms_log_LOGMSG_GET_THRESHOLD_FOR_FIRST_PASS_FDR_get();
  public readonly static int LOGMSG_GET_THRESHOLD_FOR_FDR_FOR_ET = msparserPINVOKE.ms_log_LOGMSG_GET_THRESHOLD_FOR_FDR_FOR_ET_get();
  public readonly static int LOGMSG_GET_THR_LOOP_BODY_START = msparserPINVOKE.ms_log_LOGMSG_GET_THR_LOOP_BODY_START_get();
  public readonly static int LOGMSG_GET_THR_LOOP_BODY_ZERO_COUNT = msparserPINVOKE.ms_log_LOGMSG_GET_THR_LOOP_BODY_ZERO_COUNT_get();
  public readonly static int LOGMSG_GET_THR_LOOP_BODY_MIN_FOUND = msparserPINVOKE.ms_log_LOGMSG_GET_THR_LOOP_BODY_MIN_FOUND_get();
  public readonly static int LOGMSG_GET_THR_REACH_COND = msparserPINVOKE.ms_log_LOGMSG_GET_THR_REACH_COND_get();
  public readonly static int LOGMSG_NON_DEFAULT_HOMOLOGY_THRESHOLD = msparserPINVOKE.ms_log_LOGMSG_NON_DEFAULT_HOMOLOGY_THRESHOLD_get();
  /// <summary>
  /// Last field. A failure in any of these native getters would surface as a
  /// TypeInitializationException on first use of the type, not at this line.
  /// </summary>
  public readonly static int LOGMSG_MSR2DAT28_SQL_TRACING = msparserPINVOKE.ms_log_LOGMSG_MSR2DAT28_SQL_TRACING_get();
}

}

/*
 * Wraps a native options object in a managed class. Each getter and setter passes this object's
 * handle and its arguments to a matching msparserPINVOKE entry point and returns the result. The
 * managed side keeps no state beyond that handle and the inherited ownership flag. Construction
 * either allocates a new native object that the wrapper owns, or adopts a pointer passed in
 * internally, which is upcast for the ms_customproperty base. A native failure becomes a managed
 * exception only in methods that check SWIGPendingException right after the call. Dispose frees
 * the native object once and only when it is owned; swigRelease hands that ownership to a caller
 * instead.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Holds no option values itself: every setting lives in the native object behind swigCPtr, so two
/// wrappers over the same pointer see each other's writes. The copying constructor creates a second
/// owned native object, and copyFrom overwrites this one in place.
/// </summary>
public class ms_mascotoptions : ms_customproperty {
  /// <summary>
  /// This handle is typed for this class and kept apart from the upcast pointer given to the base.
  /// Because it is a HandleRef, it also keeps this wrapper reachable during each native call, so
  /// the garbage collector cannot finalize the wrapper mid-call.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer after ms_mascotoptions_SWIGUpcast converts it, while this class
  /// stores the original. cMemoryOwn decides whether Dispose later deletes the native object; both
  /// public constructors below pass true.
  /// </summary>
  internal ms_mascotoptions(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotoptions_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Returns the handle used to pass an object into native calls. A null argument becomes a zero
  /// handle instead of an exception, so copyFrom(null) or the copying constructor with null send
  /// native code a null pointer.
  /// </summary>
  internal static HandleRef getCPtr(ms_mascotoptions obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership of the native object to the caller and retires this wrapper. Trace for an
  /// owning wrapper: the handle is copied out, ownership is cleared, then Dispose skips
  /// delete_ms_mascotoptions and zeroes swigCPtr. The copy taken first is returned and still points
  /// at the live native object.
  /// </summary>
  internal static HandleRef swigRelease(ms_mascotoptions obj) {
    if (obj != null) {
      // Releasing a wrapper that does not own its memory would give the caller a pointer that
      // something else frees, so it is refused with ApplicationException before anything changes.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      // Must be copied here, before Dispose, because Dispose replaces swigCPtr with a zero handle.
      HandleRef ptr = obj.swigCPtr;
      // Must come before Dispose; with the flag still set, Dispose would delete the very native
      // object about to be returned.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      // A null wrapper yields a zero handle, matching getCPtr, rather than throwing.
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Repeated calls do no further harm. The first call frees an owned native object and zeroes the
  /// handle. Later calls, whether explicit or from a finalizer, find a zero handle and go straight
  /// to base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    // Locking the instance keeps two threads disposing the same wrapper from both passing the zero
    // check and deleting twice.
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Cleared before the delete call so a re-entrant Dispose on this instance cannot reach
          // delete_ms_mascotoptions a second time.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_mascotoptions(swigCPtr);
        }
        // Zeroed even when the wrapper did not own the memory, so any later method call hands
        // native code a zero handle instead of a pointer this wrapper no longer controls.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs on every call, whether or not anything was deleted above. For an object deleted here,
      // swigCMemOwn is already false by the time the base sees it.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// A single-member enum used as a named integer. MAX_EXEC_AFTER_SEARCH is 10, and it needs an
  /// explicit cast, (int)MAX_EXEC_AFTER_SEARCH, wherever an int is expected, such as the num
  /// parameters of the exec-after-search methods.
  /// </summary>
  public enum EXEC_AFTER_SEARCH {
    MAX_EXEC_AFTER_SEARCH = 10
  }

  /// <summary>
  /// Values follow declaration order from 0: NONE 0, PROTEIN_REVERSE 1, PEPTIDE_REVERSE 2,
  /// PROTEIN_RANDOM 3, PEPTIDE_RANDOM 4, PROTEIN_RANDOM_DIPEP 5, PEPTIDE_RANDOM_DIPEP 6,
  /// PROTEIN_SHUFFLE 7, PEPTIDE_SHUFFLE 8. The decoy-type accessors in this class are typed int, so
  /// passing one of these members to them needs a cast.
  /// </summary>
  public enum DECOY_ALGORITHM {
    DECOY_ALGORITHM_NONE = 0,
    DECOY_PROTEIN_REVERSE,
    DECOY_PEPTIDE_REVERSE,
    DECOY_PROTEIN_RANDOM,
    DECOY_PEPTIDE_RANDOM,
    DECOY_PROTEIN_RANDOM_DIPEP,
    DECOY_PEPTIDE_RANDOM_DIPEP,
    DECOY_PROTEIN_SHUFFLE,
    DECOY_PEPTIDE_SHUFFLE,
    /// <summary>
    /// An alias holding the same value as DECOY_PROTEIN_REVERSE, which is 1. The protein-named
    /// members (1, 3, 5, 7) have that bit set and the peptide-named ones (2, 4, 6, 8) do not, so
    /// (value &amp; 1) != 0 separates them. Because two names share 1, a switch cannot list both as
    /// cases, and ToString on 1 may print either name.
    /// </summary>
    DECOY_PROTEIN_BASED_MASK = DECOY_PROTEIN_REVERSE
  }

  /// <summary>
  /// MAX_REPORTBUILDER_COL_ARR is the constant 10. getMaxNumOfReportBuilderColumnArrangements reads
  /// its count from native code, not from this enum.
  /// </summary>
  public enum REPORTBUILDER_COL_ARR {
    MAX_REPORTBUILDER_COL_ARR = 10
  }

  /// <summary>
  /// Column indices for the review settings, from 0 (JOB) to 15 (PEAKLISTDATAFILE).
  /// MS_REVIEW_COL____LAST___ is 16, equal to the number of real columns, so a loop from JOB while
  /// below ____LAST___ visits each column exactly once.
  /// </summary>
  public enum MS_REVIEW_COL {
    MS_REVIEW_COL_JOB = 0,
    MS_REVIEW_COL_PID,
    MS_REVIEW_COL_DATABASE,
    MS_REVIEW_COL_USERNAME,
    MS_REVIEW_COL_USEREMAIL,
    MS_REVIEW_COL_TITLE,
    MS_REVIEW_COL_RESULTS_FILE,
    MS_REVIEW_COL_START_TIME,
    MS_REVIEW_COL_DURATION,
    MS_REVIEW_COL_STATUS,
    MS_REVIEW_COL_PRIORITY,
    MS_REVIEW_COL_SEARCHTYPE,
    MS_REVIEW_COL_ENZYMEUSED,
    MS_REVIEW_COL_IPADDRESS,
    MS_REVIEW_COL_USERID,
    MS_REVIEW_COL_PEAKLISTDATAFILE,
    MS_REVIEW_COL____LAST___
  }

  /// <summary>
  /// Numbering starts at 1 (USE_DEFAULT 1, FORCE_ON 2, FORCE_OFF 3). A field of this type that is
  /// never assigned therefore holds 0, which is no named member, and the cast in
  /// getPercolatorExeFlags would still send that 0 to native code.
  /// </summary>
  public enum PERC_EXE_RT {
    PERC_EXE_RT_USE_DEFAULT = 1,
    PERC_EXE_RT_FORCE_ON,
    PERC_EXE_RT_FORCE_OFF
  }

  /// <summary>
  /// MASS_DECIMAL_PLACES is the constant 6 exposed as an enum member;
  /// (int)NUMERICAL_VALUE_STORAGE.MASS_DECIMAL_PLACES yields 6.
  /// </summary>
  public enum NUMERICAL_VALUE_STORAGE {
    MASS_DECIMAL_PLACES = 6
  }

  /// <summary>
  /// Allocates a fresh native object and takes ownership (true), so Dispose, or a caller after
  /// swigRelease, decides when it is freed.
  /// </summary>
  public ms_mascotoptions() : this(msparserPINVOKE.new_ms_mascotoptions__SWIG_0(), true) {
  }

  /// <summary>
  /// Creates a second owned native object from src. src is read through getCPtr, so a null src
  /// sends a zero pointer to the native constructor.
  /// </summary>
  public ms_mascotoptions(ms_mascotoptions src) : this(msparserPINVOKE.new_ms_mascotoptions__SWIG_1(ms_mascotoptions.getCPtr(src)), true) {
    // The native side records a failure in SWIGPendingException instead of throwing through the
    // call; this check turns it into a managed throw. The wrapper object has already been
    // constructed by then.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Overwrites this object's native settings from right in place; neither wrapper's handle or
  /// ownership changes. Unlike the copying constructor, no pending-exception check follows this
  /// call.
  /// </summary>
  public void copyFrom(ms_mascotoptions right) {
    msparserPINVOKE.ms_mascotoptions_copyFrom(swigCPtr, ms_mascotoptions.getCPtr(right));
  }

  /// <summary>
  /// The reset happens entirely in native code. The wrapper caches nothing, so values read
  /// afterwards come straight from the reset native object.
  /// </summary>
  public void defaultValues() {
    msparserPINVOKE.ms_mascotoptions_defaultValues(swigCPtr);
  }

  /// <summary>
  /// The managed wrapper never consults this flag itself: every other getter and setter calls
  /// native code regardless of its value.
  /// </summary>
  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_mascotoptions_setSectionAvailable(swigCPtr, value);
  }

  /// <summary>
  /// From here on, each is/get method returns the native value unchanged and each set method writes
  /// one. A setter with no SWIGPendingException check reports nothing back, so reading the value
  /// back is how a caller confirms what was stored.
  /// </summary>
  public bool isSaveLastQueryAsc() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isSaveLastQueryAsc(swigCPtr);
    return ret;
  }

  public void setSaveLastQueryAsc(bool flag) {
    msparserPINVOKE.ms_mascotoptions_setSaveLastQueryAsc(swigCPtr, flag);
  }

  public bool isSaveEveryLastQueryAsc() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isSaveEveryLastQueryAsc(swigCPtr);
    return ret;
  }

  public void setSaveEveryLastQueryAsc(bool flag) {
    msparserPINVOKE.ms_mascotoptions_setSaveEveryLastQueryAsc(swigCPtr, flag);
  }

  /// <summary>
  /// Strings are marshalled in both directions. The returned string is a new managed string, and
  /// because strings are immutable, nothing done with it changes the stored option.
  /// </summary>
  public string getLastQueryAscFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getLastQueryAscFile(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This and the other path and file-name setters pass the string through as given; no path check
  /// or normalisation happens on the managed side.
  /// </summary>
  public void setLastQueryAscFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setLastQueryAscFile(swigCPtr, str);
  }

  public string getErrorLogFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getErrorLogFile(swigCPtr);
    return ret;
  }

  public void setErrorLogFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setErrorLogFile(swigCPtr, str);
  }

  public string getSearchLogFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSearchLogFile(swigCPtr);
    return ret;
  }

  public void setSearchLogFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setSearchLogFile(swigCPtr, str);
  }

  public string getMonitorLogFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMonitorLogFile(swigCPtr);
    return ret;
  }

  public void setMonitorLogFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMonitorLogFile(swigCPtr, str);
  }

  public string getInterFileBasePath() {
    string ret = msparserPINVOKE.ms_mascotoptions_getInterFileBasePath(swigCPtr);
    return ret;
  }

  public void setInterFileBasePath(string str) {
    msparserPINVOKE.ms_mascotoptions_setInterFileBasePath(swigCPtr, str);
  }

  public string getInterFileRelPath() {
    string ret = msparserPINVOKE.ms_mascotoptions_getInterFileRelPath(swigCPtr);
    return ret;
  }

  public void setInterFileRelPath(string str) {
    msparserPINVOKE.ms_mascotoptions_setInterFileRelPath(swigCPtr, str);
  }

  public string getMascotCmdLine() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMascotCmdLine(swigCPtr);
    return ret;
  }

  public void setMascotCmdLine(string str) {
    msparserPINVOKE.ms_mascotoptions_setMascotCmdLine(swigCPtr, str);
  }

  public string getTestDirectory() {
    string ret = msparserPINVOKE.ms_mascotoptions_getTestDirectory(swigCPtr);
    return ret;
  }

  public void setTestDirectory(string str) {
    msparserPINVOKE.ms_mascotoptions_setTestDirectory(swigCPtr, str);
  }

  public string getMascotControlFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMascotControlFile(swigCPtr);
    return ret;
  }

  public void setMascotControlFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMascotControlFile(swigCPtr, str);
  }

  public string getMascNodeCtrlFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMascNodeCtrlFile(swigCPtr);
    return ret;
  }

  public void setMascNodeCtrlFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMascNodeCtrlFile(swigCPtr, str);
  }

  public string getMascotJobIdFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMascotJobIdFile(swigCPtr);
    return ret;
  }

  public void setMascotJobIdFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMascotJobIdFile(swigCPtr, str);
  }

  public string getGetSeqJobIdFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getGetSeqJobIdFile(swigCPtr);
    return ret;
  }

  public void setGetSeqJobIdFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setGetSeqJobIdFile(swigCPtr, str);
  }

  /// <summary>
  /// An int passed through unchanged in both directions, so the stored value is limited to the
  /// 32-bit signed range.
  /// </summary>
  public int getUniqueJobStartNumber() {
    int ret = msparserPINVOKE.ms_mascotoptions_getUniqueJobStartNumber(swigCPtr);
    return ret;
  }

  public void setUniqueJobStartNumber(int value) {
    msparserPINVOKE.ms_mascotoptions_setUniqueJobStartNumber(swigCPtr, value);
  }

  public string getResultsPerlScript() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsPerlScript(swigCPtr);
    return ret;
  }

  public void setResultsPerlScript(string str) {
    msparserPINVOKE.ms_mascotoptions_setResultsPerlScript(swigCPtr, str);
  }

  public string getNoResultsScript() {
    string ret = msparserPINVOKE.ms_mascotoptions_getNoResultsScript(swigCPtr);
    return ret;
  }

  public void setNoResultsScript(string str) {
    msparserPINVOKE.ms_mascotoptions_setNoResultsScript(swigCPtr, str);
  }

  public string getResultsFullURL() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsFullURL(swigCPtr);
    return ret;
  }

  public void setResultsFullURL(string str) {
    msparserPINVOKE.ms_mascotoptions_setResultsFullURL(swigCPtr, str);
  }

  public string getLogoImageFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getLogoImageFile(swigCPtr);
    return ret;
  }

  public void setLogoImageFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setLogoImageFile(swigCPtr, str);
  }

  /// <summary>
  /// The decimal-place and significant-figure counts are three independent native ints. The managed
  /// side applies no bounds, so 0 or a negative value is forwarded as given.
  /// </summary>
  public int getMassDecimalPlaces() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMassDecimalPlaces(swigCPtr);
    return ret;
  }

  public void setMassDecimalPlaces(int value) {
    msparserPINVOKE.ms_mascotoptions_setMassDecimalPlaces(swigCPtr, value);
  }

  public int getIonsDecimalPlaces() {
    int ret = msparserPINVOKE.ms_mascotoptions_getIonsDecimalPlaces(swigCPtr);
    return ret;
  }

  public void setIonsDecimalPlaces(int value) {
    msparserPINVOKE.ms_mascotoptions_setIonsDecimalPlaces(swigCPtr, value);
  }

  public int getIntensitySigFigs() {
    int ret = msparserPINVOKE.ms_mascotoptions_getIntensitySigFigs(swigCPtr);
    return ret;
  }

  public void setIntensitySigFigs(int value) {
    msparserPINVOKE.ms_mascotoptions_setIntensitySigFigs(swigCPtr, value);
  }

  /// <summary>
  /// The two email switches are independent booleans; enabling one does not change the other on the
  /// managed side.
  /// </summary>
  public bool isEmailUsersEnabled() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isEmailUsersEnabled(swigCPtr);
    return ret;
  }

  public void setEmailUsersEnabled(bool value) {
    msparserPINVOKE.ms_mascotoptions_setEmailUsersEnabled(swigCPtr, value);
  }

  public bool isEmailErrorsEnabled() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isEmailErrorsEnabled(swigCPtr);
    return ret;
  }

  public void setEmailErrorsEnabled(bool value) {
    msparserPINVOKE.ms_mascotoptions_setEmailErrorsEnabled(swigCPtr, value);
  }

  /// <summary>
  /// Typed as a bare int rather than an enum, so any integer reaches native code without a managed
  /// check.
  /// </summary>
  public int getMailTransport() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMailTransport(swigCPtr);
    return ret;
  }

  public void setMailTransport(int value) {
    msparserPINVOKE.ms_mascotoptions_setMailTransport(swigCPtr, value);
  }

  public string getEmailService() {
    string ret = msparserPINVOKE.ms_mascotoptions_getEmailService(swigCPtr);
    return ret;
  }

  public void setEmailService(string str) {
    msparserPINVOKE.ms_mascotoptions_setEmailService(swigCPtr, str);
  }

  public string getEmailPassword() {
    string ret = msparserPINVOKE.ms_mascotoptions_getEmailPassword(swigCPtr);
    return ret;
  }

  public void setEmailPassword(string str) {
    msparserPINVOKE.ms_mascotoptions_setEmailPassword(swigCPtr, str);
  }

  public string getEmailProfile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getEmailProfile(swigCPtr);
    return ret;
  }

  public void setEmailProfile(string str) {
    msparserPINVOKE.ms_mascotoptions_setEmailProfile(swigCPtr, str);
  }

  public string getSendmailPath() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSendmailPath(swigCPtr);
    return ret;
  }

  public void setSendmailPath(string str) {
    msparserPINVOKE.ms_mascotoptions_setSendmailPath(swigCPtr, str);
  }

  public string getEmailFromUser() {
    string ret = msparserPINVOKE.ms_mascotoptions_getEmailFromUser(swigCPtr);
    return ret;
  }

  public void setEmailFromUser(string str) {
    msparserPINVOKE.ms_mascotoptions_setEmailFromUser(swigCPtr, str);
  }

  public string getEmailFromTextName() {
    string ret = msparserPINVOKE.ms_mascotoptions_getEmailFromTextName(swigCPtr);
    return ret;
  }

  public void setEmailFromTextName(string str) {
    msparserPINVOKE.ms_mascotoptions_setEmailFromTextName(swigCPtr, str);
  }

  /// <summary>
  /// The time-out, check-frequency and test-timeout values are plain ints; this class attaches no
  /// unit to them and forwards them as given.
  /// </summary>
  public int getEmailTimeOutPeriod() {
    int ret = msparserPINVOKE.ms_mascotoptions_getEmailTimeOutPeriod(swigCPtr);
    return ret;
  }

  public void setEmailTimeOutPeriod(int value) {
    msparserPINVOKE.ms_mascotoptions_setEmailTimeOutPeriod(swigCPtr, value);
  }

  public int getMonitorEmailCheckFreq() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMonitorEmailCheckFreq(swigCPtr);
    return ret;
  }

  public void setMonitorEmailCheckFreq(int value) {
    msparserPINVOKE.ms_mascotoptions_setMonitorEmailCheckFreq(swigCPtr, value);
  }

  public string getMailTempFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMailTempFile(swigCPtr);
    return ret;
  }

  public void setMailTempFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMailTempFile(swigCPtr, str);
  }

  public string getErrMessageEmailTo() {
    string ret = msparserPINVOKE.ms_mascotoptions_getErrMessageEmailTo(swigCPtr);
    return ret;
  }

  public void setErrMessageEmailTo(string str) {
    msparserPINVOKE.ms_mascotoptions_setErrMessageEmailTo(swigCPtr, str);
  }

  public int getMonitorTestTimeout() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMonitorTestTimeout(swigCPtr);
    return ret;
  }

  public void setMonitorTestTimeout(int value) {
    msparserPINVOKE.ms_mascotoptions_setMonitorTestTimeout(swigCPtr, value);
  }

  public string getNTMonitorGroup() {
    string ret = msparserPINVOKE.ms_mascotoptions_getNTMonitorGroup(swigCPtr);
    return ret;
  }

  public void setNTMonitorGroup(string str) {
    msparserPINVOKE.ms_mascotoptions_setNTMonitorGroup(swigCPtr, str);
  }

  public string getNTIUserGroup() {
    string ret = msparserPINVOKE.ms_mascotoptions_getNTIUserGroup(swigCPtr);
    return ret;
  }

  public void setNTIUserGroup(string str) {
    msparserPINVOKE.ms_mascotoptions_setNTIUserGroup(swigCPtr, str);
  }

  /// <summary>
  /// Typed int, unlike the neighbouring group settings, which are strings, so the two kinds cannot
  /// be exchanged without conversion.
  /// </summary>
  public int getUnixWebUserGroup() {
    int ret = msparserPINVOKE.ms_mascotoptions_getUnixWebUserGroup(swigCPtr);
    return ret;
  }

  public void setUnixWebUserGroup(int value) {
    msparserPINVOKE.ms_mascotoptions_setUnixWebUserGroup(swigCPtr, value);
  }

  public bool isForkForUnixApache() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isForkForUnixApache(swigCPtr);
    return ret;
  }

  public void setForkForUnixApache(bool value) {
    msparserPINVOKE.ms_mascotoptions_setForkForUnixApache(swigCPtr, value);
  }

  public string getFormVersion() {
    string ret = msparserPINVOKE.ms_mascotoptions_getFormVersion(swigCPtr);
    return ret;
  }

  public void setFormVersion(string str) {
    msparserPINVOKE.ms_mascotoptions_setFormVersion(swigCPtr, str);
  }

  /// <summary>
  /// The size and count limits here (sequence length, concurrent searches, searches per user,
  /// description length, peptides) are each a separate native int, and none is checked against the
  /// others on the managed side.
  /// </summary>
  public int getMaxSequenceLen() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxSequenceLen(swigCPtr);
    return ret;
  }

  public void setMaxSequenceLen(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxSequenceLen(swigCPtr, value);
  }

  public int getMaxConcurrentSearches() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxConcurrentSearches(swigCPtr);
    return ret;
  }

  public void setMaxConcurrentSearches(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxConcurrentSearches(swigCPtr, value);
  }

  public int getMaxSearchesPerUser() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxSearchesPerUser(swigCPtr);
    return ret;
  }

  public void setMaxSearchesPerUser(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxSearchesPerUser(swigCPtr, value);
  }

  /// <summary>
  /// The width is a double, while getCentroidWidthCount below is a separate int; setting one does
  /// not touch the other here.
  /// </summary>
  public double getCentroidWidth() {
    double ret = msparserPINVOKE.ms_mascotoptions_getCentroidWidth(swigCPtr);
    return ret;
  }

  public void setCentroidWidth(double value) {
    msparserPINVOKE.ms_mascotoptions_setCentroidWidth(swigCPtr, value);
  }

  public int getCentroidWidthCount() {
    int ret = msparserPINVOKE.ms_mascotoptions_getCentroidWidthCount(swigCPtr);
    return ret;
  }

  public void setCentroidWidthCount(int value) {
    msparserPINVOKE.ms_mascotoptions_setCentroidWidthCount(swigCPtr, value);
  }

  public int getMaxDescriptionLen() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxDescriptionLen(swigCPtr);
    return ret;
  }

  public void setMaxDescriptionLen(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxDescriptionLen(swigCPtr, value);
  }

  public int getMaxNumPeptides() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxNumPeptides(swigCPtr);
    return ret;
  }

  public void setMaxNumPeptides(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxNumPeptides(swigCPtr, value);
  }

  /// <summary>
  /// Uses a 64-bit long, unlike the int limits around it, so values above int.MaxValue
  /// (2,147,483,647) pass through unchanged.
  /// </summary>
  public long getVmemory() {
    long ret = msparserPINVOKE.ms_mascotoptions_getVmemory(swigCPtr);
    return ret;
  }

  public void setVmemory(long value) {
    msparserPINVOKE.ms_mascotoptions_setVmemory(swigCPtr, value);
  }

  /// <summary>
  /// The length of a list kept natively. Indices given to getReportNumberChoice and
  /// setReportNumberChoice are forwarded with no managed bounds check, so callers should stay
  /// within this count.
  /// </summary>
  public int getNumberOfReportNumberChoices() {
    int ret = msparserPINVOKE.ms_mascotoptions_getNumberOfReportNumberChoices(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Empties the native list. Clearing and then appending with appendReportNumberChoice rebuilds it
  /// in a chosen order, since appends add at the end.
  /// </summary>
  public void clearReportNumberChoices() {
    msparserPINVOKE.ms_mascotoptions_clearReportNumberChoices(swigCPtr);
  }

  public int getReportNumberChoice(int index) {
    int ret = msparserPINVOKE.ms_mascotoptions_getReportNumberChoice(swigCPtr, index);
    return ret;
  }

  public void setReportNumberChoice(int index, int value) {
    msparserPINVOKE.ms_mascotoptions_setReportNumberChoice(swigCPtr, index, value);
  }

  public void appendReportNumberChoice(int value) {
    msparserPINVOKE.ms_mascotoptions_appendReportNumberChoice(swigCPtr, value);
  }

  /// <summary>
  /// A second indexed native list, this one of doubles, with the same count, clear, get, set and
  /// append shape as the report-number list above. It also has a per-index default marker.
  /// </summary>
  public int getNumberOfTargetFDRPercentages() {
    int ret = msparserPINVOKE.ms_mascotoptions_getNumberOfTargetFDRPercentages(swigCPtr);
    return ret;
  }

  public void clearTargetFDRPercentages() {
    msparserPINVOKE.ms_mascotoptions_clearTargetFDRPercentages(swigCPtr);
  }

  public double getTargetFDRPercentage(int index) {
    double ret = msparserPINVOKE.ms_mascotoptions_getTargetFDRPercentage(swigCPtr, index);
    return ret;
  }

  /// <summary>
  /// C# exposes the optional makeDefault as two overloads, each bound to its own native entry. The
  /// two-argument form below sends no makeDefault at all, leaving that choice to native code.
  /// </summary>
  public void setTargetFDRPercentage(int index, double value, bool makeDefault) {
    msparserPINVOKE.ms_mascotoptions_setTargetFDRPercentage__SWIG_0(swigCPtr, index, value, makeDefault);
  }

  public void setTargetFDRPercentage(int index, double value) {
    msparserPINVOKE.ms_mascotoptions_setTargetFDRPercentage__SWIG_1(swigCPtr, index, value);
  }

  /// <summary>
  /// Append follows the same two-overload pattern as setTargetFDRPercentage: omitting makeDefault
  /// calls a different native entry rather than passing false.
  /// </summary>
  public void appendTargetFDRPercentage(double value, bool makeDefault) {
    msparserPINVOKE.ms_mascotoptions_appendTargetFDRPercentage__SWIG_0(swigCPtr, value, makeDefault);
  }

  public void appendTargetFDRPercentage(double value) {
    msparserPINVOKE.ms_mascotoptions_appendTargetFDRPercentage__SWIG_1(swigCPtr, value);
  }

  /// <summary>
  /// Both methods take the same int index as getTargetFDRPercentage and forward it without a
  /// managed bounds check.
  /// </summary>
  public bool isDefaultTargetFDRPercentage(int index) {
    bool ret = msparserPINVOKE.ms_mascotoptions_isDefaultTargetFDRPercentage(swigCPtr, index);
    return ret;
  }

  public void setDefaultTargetFDRPercentage(int index) {
    msparserPINVOKE.ms_mascotoptions_setDefaultTargetFDRPercentage(swigCPtr, index);
  }

  /// <summary>
  /// The enum is cast to its int value before the native call, so MS_REVIEW_COL_TITLE is sent as 5
  /// and MS_REVIEW_COL_DURATION as 8.
  /// </summary>
  public int getReviewColWidth(ms_mascotoptions.MS_REVIEW_COL index) {
    int ret = msparserPINVOKE.ms_mascotoptions_getReviewColWidth(swigCPtr, (int)index);
    return ret;
  }

  public void setReviewColWidth(ms_mascotoptions.MS_REVIEW_COL index, int value) {
    msparserPINVOKE.ms_mascotoptions_setReviewColWidth(swigCPtr, (int)index, value);
  }

  /// <summary>
  /// Any int can be cast to MS_REVIEW_COL in C#, so (MS_REVIEW_COL)99 compiles and reaches native
  /// code as 99; the managed side does not check the range.
  /// </summary>
  public bool getReviewColDisplay(ms_mascotoptions.MS_REVIEW_COL index) {
    bool ret = msparserPINVOKE.ms_mascotoptions_getReviewColDisplay(swigCPtr, (int)index);
    return ret;
  }

  public void setReviewColDisplay(ms_mascotoptions.MS_REVIEW_COL index, bool value) {
    msparserPINVOKE.ms_mascotoptions_setReviewColDisplay(swigCPtr, (int)index, value);
  }

  /// <summary>
  /// The index is a plain int with no managed check. getMaxNumOfReportBuilderColumnArrangements
  /// supplies the count to iterate against.
  /// </summary>
  public string getReportBuilderColumnArrangement(int index) {
    string ret = msparserPINVOKE.ms_mascotoptions_getReportBuilderColumnArrangement(swigCPtr, index);
    return ret;
  }

  public int getMaxNumOfReportBuilderColumnArrangements() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxNumOfReportBuilderColumnArrangements(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike the getter, this setter checks for a pending native exception afterwards, so any
  /// failure the native side records for the index or string is thrown here.
  /// </summary>
  public void setReportBuilderColumnArrangement(int index, string str) {
    msparserPINVOKE.ms_mascotoptions_setReportBuilderColumnArrangement(swigCPtr, index, str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Looks a scheme up by name; getSpectrumViewerColourSchemeNames lists the names available. A
  /// failure recorded during the lookup is thrown, not returned as a value.
  /// </summary>
  public string getSpectrumViewerColourSchemeString(string name) {
    string ret = msparserPINVOKE.ms_mascotoptions_getSpectrumViewerColourSchemeString(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The returned VectorString is created with ownership true, so the caller owns the native vector
  /// it wraps, and disposing the VectorString frees that vector.
  /// </summary>
  public VectorString getSpectrumViewerColourSchemeNames() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_mascotoptions_getSpectrumViewerColourSchemeNames(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// doCheck is exposed as two overloads, each with its own native entry. Both check for a pending
  /// native exception, so a failure recorded while storing the scheme is thrown either way.
  /// </summary>
  public void setSpectrumViewerColourSchemeString(string name, string str, bool doCheck) {
    msparserPINVOKE.ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_0(swigCPtr, name, str, doCheck);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setSpectrumViewerColourSchemeString(string name, string str) {
    msparserPINVOKE.ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_1(swigCPtr, name, str);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getSpectrumViewerDefaultColourSchemeName() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSpectrumViewerDefaultColourSchemeName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Only the setter checks for a pending native exception; the getter above returns the stored
  /// name directly.
  /// </summary>
  public void setSpectrumViewerDefaultColourSchemeName(string name) {
    msparserPINVOKE.ms_mascotoptions_setSpectrumViewerDefaultColourSchemeName(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getProxyType() {
    string ret = msparserPINVOKE.ms_mascotoptions_getProxyType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Of the proxy setters, only this one checks for a pending native exception. setProxyServer,
  /// setProxyUsername and setProxyPassword below do not.
  /// </summary>
  public void setProxyType(string value) {
    msparserPINVOKE.ms_mascotoptions_setProxyType(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The FTP and HTTPS proxy switches are independent booleans, each read and written through its
  /// own native entry.
  /// </summary>
  public bool isUseHTTPProxyForFTP() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isUseHTTPProxyForFTP(swigCPtr);
    return ret;
  }

  public void setUseHTTPProxyForFTP(bool value) {
    msparserPINVOKE.ms_mascotoptions_setUseHTTPProxyForFTP(swigCPtr, value);
  }

  public bool isUseHTTPProxyForHTTPS() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isUseHTTPProxyForHTTPS(swigCPtr);
    return ret;
  }

  public void setUseHTTPProxyForHTTPS(bool value) {
    msparserPINVOKE.ms_mascotoptions_setUseHTTPProxyForHTTPS(swigCPtr, value);
  }

  public string getProxyServer() {
    string ret = msparserPINVOKE.ms_mascotoptions_getProxyServer(swigCPtr);
    return ret;
  }

  public void setProxyServer(string str) {
    msparserPINVOKE.ms_mascotoptions_setProxyServer(swigCPtr, str);
  }

  public string getProxyUsername() {
    string ret = msparserPINVOKE.ms_mascotoptions_getProxyUsername(swigCPtr);
    return ret;
  }

  public void setProxyUsername(string str) {
    msparserPINVOKE.ms_mascotoptions_setProxyUsername(swigCPtr, str);
  }

  public string getProxyPassword() {
    string ret = msparserPINVOKE.ms_mascotoptions_getProxyPassword(swigCPtr);
    return ret;
  }

  public void setProxyPassword(string str) {
    msparserPINVOKE.ms_mascotoptions_setProxyPassword(swigCPtr, str);
  }

  public int getMinPepLenInPepSummary() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMinPepLenInPepSummary(swigCPtr);
    return ret;
  }

  public void setMinPepLenInPepSummary(int value) {
    msparserPINVOKE.ms_mascotoptions_setMinPepLenInPepSummary(swigCPtr, value);
  }

  public int getMaxQueries() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxQueries(swigCPtr);
    return ret;
  }

  public void setMaxQueries(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxQueries(swigCPtr, value);
  }

  public bool isShowSubsets() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isShowSubsets(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Two setters share this name, and C# picks one by argument type. An int converts implicitly to
  /// double but not to bool, so setShowSubsets(1) calls the double overload below and
  /// setShowSubsets(true) calls this one. Each goes to its own native entry.
  /// </summary>
  public void setShowSubsets(bool value) {
    msparserPINVOKE.ms_mascotoptions_setShowSubsets__SWIG_0(swigCPtr, value);
  }

  /// <summary>
  /// The same option name is read two ways: isShowSubsets returns a bool and getShowSubsets a
  /// double, each through a separate native call.
  /// </summary>
  public double getShowSubsets() {
    double ret = msparserPINVOKE.ms_mascotoptions_getShowSubsets(swigCPtr);
    return ret;
  }

  public void setShowSubsets(double value) {
    msparserPINVOKE.ms_mascotoptions_setShowSubsets__SWIG_1(swigCPtr, value);
  }

  public bool isRequireBoldRed() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isRequireBoldRed(swigCPtr);
    return ret;
  }

  public void setRequireBoldRed(bool value) {
    msparserPINVOKE.ms_mascotoptions_setRequireBoldRed(swigCPtr, value);
  }

  /// <summary>
  /// Double thresholds here and below (significance, site-analysis probability, ions-score floor)
  /// are forwarded unchanged, with no managed range check.
  /// </summary>
  public double getSigThreshold() {
    double ret = msparserPINVOKE.ms_mascotoptions_getSigThreshold(swigCPtr);
    return ret;
  }

  public void setSigThreshold(double value) {
    msparserPINVOKE.ms_mascotoptions_setSigThreshold(swigCPtr, value);
  }

  public double getSiteAnalysisMD10Prob() {
    double ret = msparserPINVOKE.ms_mascotoptions_getSiteAnalysisMD10Prob(swigCPtr);
    return ret;
  }

  public void setSiteAnalysisMD10Prob(double value) {
    msparserPINVOKE.ms_mascotoptions_setSiteAnalysisMD10Prob(swigCPtr, value);
  }

  /// <summary>
  /// The modification limits in this group are separate native ints; setting one does not adjust
  /// the others on the managed side.
  /// </summary>
  public int getMaxVarMods() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxVarMods(swigCPtr);
    return ret;
  }

  public void setMaxVarMods(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxVarMods(swigCPtr, value);
  }

  public int getMaxEtVarMods() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxEtVarMods(swigCPtr);
    return ret;
  }

  public void setMaxEtVarMods(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxEtVarMods(swigCPtr, value);
  }

  public int getErrTolMaxAccessions() {
    int ret = msparserPINVOKE.ms_mascotoptions_getErrTolMaxAccessions(swigCPtr);
    return ret;
  }

  public void setErrTolMaxAccessions(int value) {
    msparserPINVOKE.ms_mascotoptions_setErrTolMaxAccessions(swigCPtr, value);
  }

  public bool isLabelAll() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isLabelAll(swigCPtr);
    return ret;
  }

  public void setLabelAll(bool value) {
    msparserPINVOKE.ms_mascotoptions_setLabelAll(swigCPtr, value);
  }

  public bool isShowAllFromErrorTolerant() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isShowAllFromErrorTolerant(swigCPtr);
    return ret;
  }

  public void setShowAllFromErrorTolerant(bool value) {
    msparserPINVOKE.ms_mascotoptions_setShowAllFromErrorTolerant(swigCPtr, value);
  }

  public double getIgnoreIonsScoreBelow() {
    double ret = msparserPINVOKE.ms_mascotoptions_getIgnoreIonsScoreBelow(swigCPtr);
    return ret;
  }

  public void setIgnoreIonsScoreBelow(double value) {
    msparserPINVOKE.ms_mascotoptions_setIgnoreIonsScoreBelow(swigCPtr, value);
  }

  public string getMonitorPidFile() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMonitorPidFile(swigCPtr);
    return ret;
  }

  public void setMonitorPidFile(string str) {
    msparserPINVOKE.ms_mascotoptions_setMonitorPidFile(swigCPtr, str);
  }

  public bool isStoreModPermutations() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isStoreModPermutations(swigCPtr);
    return ret;
  }

  public void setStoreModPermutations(bool value) {
    msparserPINVOKE.ms_mascotoptions_setStoreModPermutations(swigCPtr, value);
  }

  /// <summary>
  /// An int count forwarded as given; 0 or negative values are not filtered here.
  /// </summary>
  public int getProteinsInResultsFile() {
    int ret = msparserPINVOKE.ms_mascotoptions_getProteinsInResultsFile(swigCPtr);
    return ret;
  }

  public void setProteinsInResultsFile(int value) {
    msparserPINVOKE.ms_mascotoptions_setProteinsInResultsFile(swigCPtr, value);
  }

  public string getMascotMessage() {
    string ret = msparserPINVOKE.ms_mascotoptions_getMascotMessage(swigCPtr);
    return ret;
  }

  public void setMascotMessage(string str) {
    msparserPINVOKE.ms_mascotoptions_setMascotMessage(swigCPtr, str);
  }

  /// <summary>
  /// The query count and the file size for splitting are independent ints; neither is derived from
  /// the other in this class.
  /// </summary>
  public int getSplitNumberOfQueries() {
    int ret = msparserPINVOKE.ms_mascotoptions_getSplitNumberOfQueries(swigCPtr);
    return ret;
  }

  public void setSplitNumberOfQueries(int value) {
    msparserPINVOKE.ms_mascotoptions_setSplitNumberOfQueries(swigCPtr, value);
  }

  public int getSplitDataFileSize() {
    int ret = msparserPINVOKE.ms_mascotoptions_getSplitDataFileSize(swigCPtr);
    return ret;
  }

  public void setSplitDataFileSize(int value) {
    msparserPINVOKE.ms_mascotoptions_setSplitDataFileSize(swigCPtr, value);
  }

  /// <summary>
  /// The two database-maintenance switches are independent booleans, each with its own native
  /// entry.
  /// </summary>
  public bool isMoveOldDbToOldDir() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isMoveOldDbToOldDir(swigCPtr);
    return ret;
  }

  public void setMoveOldDbToOldDir(bool value) {
    msparserPINVOKE.ms_mascotoptions_setMoveOldDbToOldDir(swigCPtr, value);
  }

  public bool isRemoveOldIndexFiles() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isRemoveOldIndexFiles(swigCPtr);
    return ret;
  }

  public void setRemoveOldIndexFiles(bool value) {
    msparserPINVOKE.ms_mascotoptions_setRemoveOldIndexFiles(swigCPtr, value);
  }

  public int getFeatureTableLength() {
    int ret = msparserPINVOKE.ms_mascotoptions_getFeatureTableLength(swigCPtr);
    return ret;
  }

  public void setFeatureTableLength(int value) {
    msparserPINVOKE.ms_mascotoptions_setFeatureTableLength(swigCPtr, value);
  }

  public double getFeatureTableMinScore() {
    double ret = msparserPINVOKE.ms_mascotoptions_getFeatureTableMinScore(swigCPtr);
    return ret;
  }

  public void setFeatureTableMinScore(double value) {
    msparserPINVOKE.ms_mascotoptions_setFeatureTableMinScore(swigCPtr, value);
  }

  /// <summary>
  /// The light, heavy, filter and quantitation-method values are stored as strings taken as given;
  /// no name lookup happens on the managed side.
  /// </summary>
  public string getICATLight() {
    string ret = msparserPINVOKE.ms_mascotoptions_getICATLight(swigCPtr);
    return ret;
  }

  public void setICATLight(string modName) {
    msparserPINVOKE.ms_mascotoptions_setICATLight(swigCPtr, modName);
  }

  public string getICATHeavy() {
    string ret = msparserPINVOKE.ms_mascotoptions_getICATHeavy(swigCPtr);
    return ret;
  }

  public void setICATHeavy(string modName) {
    msparserPINVOKE.ms_mascotoptions_setICATHeavy(swigCPtr, modName);
  }

  public string getICATFilter() {
    string ret = msparserPINVOKE.ms_mascotoptions_getICATFilter(swigCPtr);
    return ret;
  }

  public void setICATFilter(string filterString) {
    msparserPINVOKE.ms_mascotoptions_setICATFilter(swigCPtr, filterString);
  }

  public string getICATQuantitationMethod() {
    string ret = msparserPINVOKE.ms_mascotoptions_getICATQuantitationMethod(swigCPtr);
    return ret;
  }

  public void setICATQuantitationMethod(string methodName) {
    msparserPINVOKE.ms_mascotoptions_setICATQuantitationMethod(swigCPtr, methodName);
  }

  /// <summary>
  /// This list is counted and indexed with uint rather than int. A loop over it needs a uint
  /// counter, and a negative index does not compile without an explicit cast.
  /// </summary>
  public uint getNumberOfIgnoreDupeAccessions() {
    uint ret = msparserPINVOKE.ms_mascotoptions_getNumberOfIgnoreDupeAccessions(swigCPtr);
    return ret;
  }

  public void clearIgnoreDupeAccessions() {
    msparserPINVOKE.ms_mascotoptions_clearIgnoreDupeAccessions(swigCPtr);
  }

  public string getIgnoreDupeAccession(uint index) {
    string ret = msparserPINVOKE.ms_mascotoptions_getIgnoreDupeAccession(swigCPtr, index);
    return ret;
  }

  /// <summary>
  /// Set, append and the membership test below all check for a pending native exception, so a
  /// failure recorded for the index or value is thrown here.
  /// </summary>
  public void setIgnoreDupeAccession(uint index, string value) {
    msparserPINVOKE.ms_mascotoptions_setIgnoreDupeAccession(swigCPtr, index, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void appendIgnoreDupeAccession(string value) {
    msparserPINVOKE.ms_mascotoptions_appendIgnoreDupeAccession(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The membership test is decided natively; the managed side only forwards the string and returns
  /// the bool.
  /// </summary>
  public bool isInIgnoreDupeAccessionList(string value) {
    bool ret = msparserPINVOKE.ms_mascotoptions_isInIgnoreDupeAccessionList(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getUnixDirPerm() {
    int ret = msparserPINVOKE.ms_mascotoptions_getUnixDirPerm(swigCPtr);
    return ret;
  }

  public void setUnixDirPerm(int value) {
    msparserPINVOKE.ms_mascotoptions_setUnixDirPerm(swigCPtr, value);
  }

  /// <summary>
  /// A separate native query rather than a sentinel value from getUnixDirPerm, so a caller can ask
  /// whether a permission was set without interpreting the int.
  /// </summary>
  public bool isUnixDirPermDefined() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isUnixDirPermDefined(swigCPtr);
    return ret;
  }

  /// <summary>
  /// getMudpit is an int, while getMudpitSwitch further down is a double through a different native
  /// entry. They are not interchangeable on the managed side.
  /// </summary>
  public int getMudpit() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMudpit(swigCPtr);
    return ret;
  }

  public void setMudpit(int value) {
    msparserPINVOKE.ms_mascotoptions_setMudpit(swigCPtr, value);
  }

  /// <summary>
  /// The lower and upper limits are set independently; nothing on the managed side keeps the lower
  /// one below the upper one.
  /// </summary>
  public double getPrecursorCutOutLowerLimit() {
    double ret = msparserPINVOKE.ms_mascotoptions_getPrecursorCutOutLowerLimit(swigCPtr);
    return ret;
  }

  public void setPrecursorCutOutLowerLimit(double value) {
    msparserPINVOKE.ms_mascotoptions_setPrecursorCutOutLowerLimit(swigCPtr, value);
  }

  public double getPrecursorCutOutUpperLimit() {
    double ret = msparserPINVOKE.ms_mascotoptions_getPrecursorCutOutUpperLimit(swigCPtr);
    return ret;
  }

  public void setPrecursorCutOutUpperLimit(double value) {
    msparserPINVOKE.ms_mascotoptions_setPrecursorCutOutUpperLimit(swigCPtr, value);
  }

  public bool isAutoSelectCharge() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isAutoSelectCharge(swigCPtr);
    return ret;
  }

  public void setAutoSelectCharge(bool value) {
    msparserPINVOKE.ms_mascotoptions_setAutoSelectCharge(swigCPtr, value);
  }

  public string getTaxBrowserUrl() {
    string ret = msparserPINVOKE.ms_mascotoptions_getTaxBrowserUrl(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This URL setter checks for a pending native exception, unlike the plain path setters earlier
  /// in the class.
  /// </summary>
  public void setTaxBrowserUrl(string value) {
    msparserPINVOKE.ms_mascotoptions_setTaxBrowserUrl(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getMinPepLenInSearch() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMinPepLenInSearch(swigCPtr);
    return ret;
  }

  public void setMinPepLenInSearch(int value) {
    msparserPINVOKE.ms_mascotoptions_setMinPepLenInSearch(swigCPtr, value);
  }

  /// <summary>
  /// The arrangement, variable-modification and modified-site limits per peptide are three
  /// independent ints, forwarded unchanged.
  /// </summary>
  public int getMaxPepModArrangements() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxPepModArrangements(swigCPtr);
    return ret;
  }

  public void setMaxPepModArrangements(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxPepModArrangements(swigCPtr, value);
  }

  public int getMaxPepNumVarMods() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxPepNumVarMods(swigCPtr);
    return ret;
  }

  public void setMaxPepNumVarMods(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxPepNumVarMods(swigCPtr, value);
  }

  public int getMaxPepNumModifiedSites() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxPepNumModifiedSites(swigCPtr);
    return ret;
  }

  public void setMaxPepNumModifiedSites(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxPepNumModifiedSites(swigCPtr, value);
  }

  public bool isIteratePMFIntensities() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isIteratePMFIntensities(swigCPtr);
    return ret;
  }

  public void setIteratePMFIntensities(bool value) {
    msparserPINVOKE.ms_mascotoptions_setIteratePMFIntensities(swigCPtr, value);
  }

  /// <summary>
  /// The minimum and maximum mass deltas are stored separately; the managed side does not keep them
  /// ordered.
  /// </summary>
  public double getMinEtagMassDelta() {
    double ret = msparserPINVOKE.ms_mascotoptions_getMinEtagMassDelta(swigCPtr);
    return ret;
  }

  public void setMinEtagMassDelta(double value) {
    msparserPINVOKE.ms_mascotoptions_setMinEtagMassDelta(swigCPtr, value);
  }

  public double getMaxEtagMassDelta() {
    double ret = msparserPINVOKE.ms_mascotoptions_getMaxEtagMassDelta(swigCPtr);
    return ret;
  }

  public void setMaxEtagMassDelta(double value) {
    msparserPINVOKE.ms_mascotoptions_setMaxEtagMassDelta(swigCPtr, value);
  }

  public string getResultsFileFormatVersion() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsFileFormatVersion(swigCPtr);
    return ret;
  }

  public void setResultsFileFormatVersion(string value) {
    msparserPINVOKE.ms_mascotoptions_setResultsFileFormatVersion(swigCPtr, value);
  }

  public string getSortUnassigned() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSortUnassigned(swigCPtr);
    return ret;
  }

  /// <summary>
  /// This setter checks for a pending native exception, so a value the native side fails to store
  /// is thrown here. The getter above returns the stored string as is.
  /// </summary>
  public void setSortUnassigned(string newValue) {
    msparserPINVOKE.ms_mascotoptions_setSortUnassigned(swigCPtr, newValue);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getSelectSwitch() {
    int ret = msparserPINVOKE.ms_mascotoptions_getSelectSwitch(swigCPtr);
    return ret;
  }

  public void setSelectSwitch(int value) {
    msparserPINVOKE.ms_mascotoptions_setSelectSwitch(swigCPtr, value);
  }

  public double getMudpitSwitch() {
    double ret = msparserPINVOKE.ms_mascotoptions_getMudpitSwitch(swigCPtr);
    return ret;
  }

  public void setMudpitSwitch(double value) {
    msparserPINVOKE.ms_mascotoptions_setMudpitSwitch(swigCPtr, value);
  }

  public int getMaxDatabases() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxDatabases(swigCPtr);
    return ret;
  }

  public void setMaxDatabases(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxDatabases(swigCPtr, value);
  }

  /// <summary>
  /// The three cache locations are separate strings; setting one directory does not change the
  /// other two here.
  /// </summary>
  public string getCacheDirectory() {
    string ret = msparserPINVOKE.ms_mascotoptions_getCacheDirectory(swigCPtr);
    return ret;
  }

  public void setCacheDirectory(string value) {
    msparserPINVOKE.ms_mascotoptions_setCacheDirectory(swigCPtr, value);
  }

  public string getResfileCache() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResfileCache(swigCPtr);
    return ret;
  }

  public void setResfileCache(string value) {
    msparserPINVOKE.ms_mascotoptions_setResfileCache(swigCPtr, value);
  }

  public string getResultsCache() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsCache(swigCPtr);
    return ret;
  }

  public void setResultsCache(string value) {
    msparserPINVOKE.ms_mascotoptions_setResultsCache(swigCPtr, value);
  }

  /// <summary>
  /// The on/off switch is a boolean kept apart from the feature string, the thresholds and the
  /// minimum counts below, each with its own native entry.
  /// </summary>
  public bool isPercolator() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isPercolator(swigCPtr);
    return ret;
  }

  public void setPercolator(bool value) {
    msparserPINVOKE.ms_mascotoptions_setPercolator(swigCPtr, value);
  }

  public string getPercolatorFeatures() {
    string ret = msparserPINVOKE.ms_mascotoptions_getPercolatorFeatures(swigCPtr);
    return ret;
  }

  public void setPercolatorFeatures(string value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorFeatures(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getPercolatorMinQueries() {
    int ret = msparserPINVOKE.ms_mascotoptions_getPercolatorMinQueries(swigCPtr);
    return ret;
  }

  public void setPercolatorMinQueries(int value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorMinQueries(swigCPtr, value);
  }

  public int getPercolatorMinSequences() {
    int ret = msparserPINVOKE.ms_mascotoptions_getPercolatorMinSequences(swigCPtr);
    return ret;
  }

  public void setPercolatorMinSequences(int value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorMinSequences(swigCPtr, value);
  }

  public bool isPercolatorUseProteins() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isPercolatorUseProteins(swigCPtr);
    return ret;
  }

  public void setPercolatorUseProteins(bool value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorUseProteins(swigCPtr, value);
  }

  public bool isPercolatorUseRT() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isPercolatorUseRT(swigCPtr);
    return ret;
  }

  public void setPercolatorUseRT(bool value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorUseRT(swigCPtr, value);
  }

  /// <summary>
  /// Returns a string computed natively from the arguments. percolatorFiles is passed as the native
  /// handle of the existing vector rather than a copy, and rt is sent as its int value (USE_DEFAULT
  /// 1, FORCE_ON 2, FORCE_OFF 3).
  /// </summary>
  public string getPercolatorExeFlags(bool anyRetentionTimes, VectorString percolatorFiles, ms_mascotoptions.PERC_EXE_RT rt) {
    string ret = msparserPINVOKE.ms_mascotoptions_getPercolatorExeFlags__SWIG_0(swigCPtr, anyRetentionTimes, VectorString.getCPtr(percolatorFiles), (int)rt);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The same computation without rt. This form calls its own native entry, so whatever rt it
  /// implies is decided natively.
  /// </summary>
  public string getPercolatorExeFlags(bool anyRetentionTimes, VectorString percolatorFiles) {
    string ret = msparserPINVOKE.ms_mascotoptions_getPercolatorExeFlags__SWIG_1(swigCPtr, anyRetentionTimes, VectorString.getCPtr(percolatorFiles));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Stores a string. The parameterless getPercolatorExeFlags further down reads a string back
  /// through a third native entry.
  /// </summary>
  public void setPercolatorExeFlags(string value) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorExeFlags(swigCPtr, value);
  }

  /// <summary>
  /// The score threshold is an int and the relative threshold below is a double; they are
  /// independent settings.
  /// </summary>
  public int getPercolatorTargetRankScoreThreshold() {
    int ret = msparserPINVOKE.ms_mascotoptions_getPercolatorTargetRankScoreThreshold(swigCPtr);
    return ret;
  }

  public void setPercolatorTargetRankScoreThreshold(int threshold) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorTargetRankScoreThreshold(swigCPtr, threshold);
  }

  public double getPercolatorTargetRankRelativeThreshold() {
    double ret = msparserPINVOKE.ms_mascotoptions_getPercolatorTargetRankRelativeThreshold(swigCPtr);
    return ret;
  }

  public void setPercolatorTargetRankRelativeThreshold(double threshold) {
    msparserPINVOKE.ms_mascotoptions_setPercolatorTargetRankRelativeThreshold(swigCPtr, threshold);
  }

  /// <summary>
  /// The thread count and block size are separate ints, forwarded as given; 0 or negative values
  /// are not filtered on the managed side.
  /// </summary>
  public int getCreatePipThreads() {
    int ret = msparserPINVOKE.ms_mascotoptions_getCreatePipThreads(swigCPtr);
    return ret;
  }

  public void setCreatePipThreads(int nThreads) {
    msparserPINVOKE.ms_mascotoptions_setCreatePipThreads(swigCPtr, nThreads);
  }

  public int getCreatePipThreadBlockSize() {
    int ret = msparserPINVOKE.ms_mascotoptions_getCreatePipThreadBlockSize(swigCPtr);
    return ret;
  }

  public void setCreatePipThreadBlockSize(int blockSize) {
    msparserPINVOKE.ms_mascotoptions_setCreatePipThreadBlockSize(swigCPtr, blockSize);
  }

  /// <summary>
  /// Takes the results path and five vectors by their native handles, so any entries the native
  /// call writes into commands, titles, waitfor, logging or additionalFlags are visible through
  /// those same wrappers afterwards. The int result is returned unchanged.
  /// </summary>
  public int getExecAfterSearch(string szResultsFilePath, VectorString commands, VectorString titles, vectori waitfor, vectori logging, VectorString additionalFlags, string sessionID, string taskID) {
    int ret = msparserPINVOKE.ms_mascotoptions_getExecAfterSearch__SWIG_0(swigCPtr, szResultsFilePath, VectorString.getCPtr(commands), VectorString.getCPtr(titles), vectori.getCPtr(waitfor), vectori.getCPtr(logging), VectorString.getCPtr(additionalFlags), sessionID, taskID);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same as above without taskID, bound to a separate native entry; a recorded native failure is
  /// thrown the same way.
  /// </summary>
  public int getExecAfterSearch(string szResultsFilePath, VectorString commands, VectorString titles, vectori waitfor, vectori logging, VectorString additionalFlags, string sessionID) {
    int ret = msparserPINVOKE.ms_mascotoptions_getExecAfterSearch__SWIG_1(swigCPtr, szResultsFilePath, VectorString.getCPtr(commands), VectorString.getCPtr(titles), vectori.getCPtr(waitfor), vectori.getCPtr(logging), VectorString.getCPtr(additionalFlags), sessionID);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Same again without sessionID or taskID. Each of these overloads has its own native entry
  /// rather than default arguments.
  /// </summary>
  public int getExecAfterSearch(string szResultsFilePath, VectorString commands, VectorString titles, vectori waitfor, vectori logging, VectorString additionalFlags) {
    int ret = msparserPINVOKE.ms_mascotoptions_getExecAfterSearch__SWIG_2(swigCPtr, szResultsFilePath, VectorString.getCPtr(commands), VectorString.getCPtr(titles), vectori.getCPtr(waitfor), vectori.getCPtr(logging), VectorString.getCPtr(additionalFlags));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// num is an int with no managed check, and MAX_EXEC_AFTER_SEARCH above is 10. A failure the
  /// native side records for num or value is thrown here.
  /// </summary>
  public void setExecAfterSearch(int num, string value) {
    msparserPINVOKE.ms_mascotoptions_setExecAfterSearch(swigCPtr, num, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// A separate option from getResultsPerlScript, with its own native entry. Its setter checks for
  /// a pending native exception, while setResultsPerlScript does not.
  /// </summary>
  public string getResultsPerlScript_2() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsPerlScript_2(swigCPtr);
    return ret;
  }

  public void setResultsPerlScript_2(string value) {
    msparserPINVOKE.ms_mascotoptions_setResultsPerlScript_2(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Likewise separate from getResultsFullURL. Only this setter of the pair checks for a pending
  /// native exception.
  /// </summary>
  public string getResultsFullURL_2() {
    string ret = msparserPINVOKE.ms_mascotoptions_getResultsFullURL_2(swigCPtr);
    return ret;
  }

  public void setResultsFullURL_2(string value) {
    msparserPINVOKE.ms_mascotoptions_setResultsFullURL_2(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// These switches are plain ints rather than enums, so any integer reaches native code unchanged.
  /// </summary>
  public int getProteinFamilySwitch() {
    int ret = msparserPINVOKE.ms_mascotoptions_getProteinFamilySwitch(swigCPtr);
    return ret;
  }

  public void setProteinFamilySwitch(int value) {
    msparserPINVOKE.ms_mascotoptions_setProteinFamilySwitch(swigCPtr, value);
  }

  public int getDecoyTypeSpecific() {
    int ret = msparserPINVOKE.ms_mascotoptions_getDecoyTypeSpecific(swigCPtr);
    return ret;
  }

  public void setDecoyTypeSpecific(int value) {
    msparserPINVOKE.ms_mascotoptions_setDecoyTypeSpecific(swigCPtr, value);
  }

  public int getDecoyTypeNoEnzyme() {
    int ret = msparserPINVOKE.ms_mascotoptions_getDecoyTypeNoEnzyme(swigCPtr);
    return ret;
  }

  public void setDecoyTypeNoEnzyme(int value) {
    msparserPINVOKE.ms_mascotoptions_setDecoyTypeNoEnzyme(swigCPtr, value);
  }

  public int getSVGSpectrumSwitch() {
    int ret = msparserPINVOKE.ms_mascotoptions_getSVGSpectrumSwitch(swigCPtr);
    return ret;
  }

  public void setSVGSpectrumSwitch(int value) {
    msparserPINVOKE.ms_mascotoptions_setSVGSpectrumSwitch(swigCPtr, value);
  }

  public int getDisplayNonSignificantMatches() {
    int ret = msparserPINVOKE.ms_mascotoptions_getDisplayNonSignificantMatches(swigCPtr);
    return ret;
  }

  public void setDisplayNonSignificantMatches(int value) {
    msparserPINVOKE.ms_mascotoptions_setDisplayNonSignificantMatches(swigCPtr, value);
  }

  /// <summary>
  /// The AA, NA and SL tool strings are set independently. Each setter checks for a pending native
  /// exception.
  /// </summary>
  public string getCompressToolAA() {
    string ret = msparserPINVOKE.ms_mascotoptions_getCompressToolAA(swigCPtr);
    return ret;
  }

  public void setCompressToolAA(string value) {
    msparserPINVOKE.ms_mascotoptions_setCompressToolAA(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getCompressToolNA() {
    string ret = msparserPINVOKE.ms_mascotoptions_getCompressToolNA(swigCPtr);
    return ret;
  }

  public void setCompressToolNA(string value) {
    msparserPINVOKE.ms_mascotoptions_setCompressToolNA(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getCompressToolSL() {
    string ret = msparserPINVOKE.ms_mascotoptions_getCompressToolSL(swigCPtr);
    return ret;
  }

  public void setCompressToolSL(string value) {
    msparserPINVOKE.ms_mascotoptions_setCompressToolSL(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// dbType is cast to its int value for the native call. The returned command line is assembled
  /// natively from dbType, dbname and dbpath, and any failure recorded meanwhile is thrown.
  /// </summary>
  public string getCompressToolCommandLineFasta(DATABASE_TYPE dbType, string dbname, string dbpath) {
    string ret = msparserPINVOKE.ms_mascotoptions_getCompressToolCommandLineFasta(swigCPtr, (int)dbType, dbname, dbpath);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// All three arguments are strings passed through as given; the command line comes back from
  /// native code, and any recorded failure is thrown.
  /// </summary>
  public string getCompressToolCommandLineLibrary(string logfilepath, string inputfile, string outputdirectory) {
    string ret = msparserPINVOKE.ms_mascotoptions_getCompressToolCommandLineLibrary(swigCPtr, logfilepath, inputfile, outputdirectory);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getPepSearchTool() {
    string ret = msparserPINVOKE.ms_mascotoptions_getPepSearchTool(swigCPtr);
    return ret;
  }

  public void setPepSearchTool(string value) {
    msparserPINVOKE.ms_mascotoptions_setPepSearchTool(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The tolerances travel as a double value plus a unit string each. Nothing on the managed side
  /// combines or checks them before the native call builds the command line.
  /// </summary>
  public string getPepSearchToolCommandLine(string peptideToleranceUnit, double peptideTolerance, string ionToleranceUnit, double ionTolerance, string libraryDirectoryPath, string inputFileRelativePath, string outputFileRelativePath) {
    string ret = msparserPINVOKE.ms_mascotoptions_getPepSearchToolCommandLine(swigCPtr, peptideToleranceUnit, peptideTolerance, ionToleranceUnit, ionTolerance, libraryDirectoryPath, inputFileRelativePath, outputFileRelativePath);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The block size and peaks-per-100 Da count are plain ints, forwarded unchanged.
  /// </summary>
  public int getSpectraPerLibraryBlock() {
    int ret = msparserPINVOKE.ms_mascotoptions_getSpectraPerLibraryBlock(swigCPtr);
    return ret;
  }

  public void setSpectraPerLibraryBlock(int value) {
    msparserPINVOKE.ms_mascotoptions_setSpectraPerLibraryBlock(swigCPtr, value);
  }

  public int getCrawlerNumPeaksPer100Da() {
    int ret = msparserPINVOKE.ms_mascotoptions_getCrawlerNumPeaksPer100Da(swigCPtr);
    return ret;
  }

  public void setCrawlerNumPeaksPer100Da(int value) {
    msparserPINVOKE.ms_mascotoptions_setCrawlerNumPeaksPer100Da(swigCPtr, value);
  }

  /// <summary>
  /// The submit mode and output format setters check for a pending native exception, so a string
  /// the native side fails to store is thrown here.
  /// </summary>
  public string getSearchSubmitMode() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSearchSubmitMode(swigCPtr);
    return ret;
  }

  public void setSearchSubmitMode(string value) {
    msparserPINVOKE.ms_mascotoptions_setSearchSubmitMode(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getDechargeFragmentPeaks() {
    int ret = msparserPINVOKE.ms_mascotoptions_getDechargeFragmentPeaks(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The parameter is named maxCharge but is forwarded as a plain int, like the other int setters.
  /// </summary>
  public void setDechargeFragmentPeaks(int maxCharge) {
    msparserPINVOKE.ms_mascotoptions_setDechargeFragmentPeaks(swigCPtr, maxCharge);
  }

  public string getSearchSubmitOutputFormat() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSearchSubmitOutputFormat(swigCPtr);
    return ret;
  }

  public void setSearchSubmitOutputFormat(string value) {
    msparserPINVOKE.ms_mascotoptions_setSearchSubmitOutputFormat(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// These three switches are independent booleans, each written through its own native entry.
  /// </summary>
  public bool isAlwaysCreateDat28ResultsFile() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isAlwaysCreateDat28ResultsFile(swigCPtr);
    return ret;
  }

  public void setAlwaysCreateDat28ResultsFile(bool value) {
    msparserPINVOKE.ms_mascotoptions_setAlwaysCreateDat28ResultsFile(swigCPtr, value);
  }

  public bool isCreateLegacyModAndSubstitutionFiles() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isCreateLegacyModAndSubstitutionFiles(swigCPtr);
    return ret;
  }

  public void setCreateLegacyModAndSubstitutionFiles(bool value) {
    msparserPINVOKE.ms_mascotoptions_setCreateLegacyModAndSubstitutionFiles(swigCPtr, value);
  }

  public bool isAlwaysEnableAutoDecoySearch() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isAlwaysEnableAutoDecoySearch(swigCPtr);
    return ret;
  }

  public void setAlwaysEnableAutoDecoySearch(bool value) {
    msparserPINVOKE.ms_mascotoptions_setAlwaysEnableAutoDecoySearch(swigCPtr, value);
  }

  /// <summary>
  /// The accepted file types and default charge are kept as strings, and both setters check for a
  /// pending native exception.
  /// </summary>
  public string getSearchSubmitAcceptedFileTypes() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSearchSubmitAcceptedFileTypes(swigCPtr);
    return ret;
  }

  public void setSearchSubmitAcceptedFileTypes(string value) {
    msparserPINVOKE.ms_mascotoptions_setSearchSubmitAcceptedFileTypes(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getSearchSubmitDefaultPeptideCharge() {
    string ret = msparserPINVOKE.ms_mascotoptions_getSearchSubmitDefaultPeptideCharge(swigCPtr);
    return ret;
  }

  public void setSearchSubmitDefaultPeptideCharge(string value) {
    msparserPINVOKE.ms_mascotoptions_setSearchSubmitDefaultPeptideCharge(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Wraps the returned pointer without ownership (false), and a zero pointer comes back as null
  /// rather than as an empty wrapper, so callers must check for null.
  /// </summary>
  public ms_blastaccession getGetSeqBlastAccession() {
    IntPtr cPtr = msparserPINVOKE.ms_mascotoptions_getGetSeqBlastAccession(swigCPtr);
    ms_blastaccession ret = (cPtr == IntPtr.Zero) ? null : new ms_blastaccession(cPtr, false);
    return ret;
  }

  /// <summary>
  /// value goes through getCPtr, so null is sent to native code as a zero pointer.
  /// </summary>
  public void setGetSeqBlastAccession(ms_blastaccession value) {
    msparserPINVOKE.ms_mascotoptions_setGetSeqBlastAccession(swigCPtr, ms_blastaccession.getCPtr(value));
  }

  public int getMinPeakIteration() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMinPeakIteration(swigCPtr);
    return ret;
  }

  public void setMinPeakIteration(int value) {
    msparserPINVOKE.ms_mascotoptions_setMinPeakIteration(swigCPtr, value);
  }

  public bool isEncryptURL() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isEncryptURL(swigCPtr);
    return ret;
  }

  public void setEncryptURL(bool value) {
    msparserPINVOKE.ms_mascotoptions_setEncryptURL(swigCPtr, value);
  }

  /// <summary>
  /// The parameterless form takes no arguments and reads the stored flags through a third native
  /// entry. It has no pending-exception check, unlike the two forms above.
  /// </summary>
  public string getPercolatorExeFlags() {
    string ret = msparserPINVOKE.ms_mascotoptions_getPercolatorExeFlags__SWIG_2(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Takes two booleans and returns the native result directly, with no pending-exception check.
  /// </summary>
  public string getPercolatorRtFlags(bool anyRetentionTimes, bool useRT) {
    string ret = msparserPINVOKE.ms_mascotoptions_getPercolatorRtFlags(swigCPtr, anyRetentionTimes, useRT);
    return ret;
  }

  /// <summary>
  /// Shares its name with the int-returning overloads above, but a single int argument selects this
  /// one, which returns a string for entry num.
  /// </summary>
  public string getExecAfterSearch(int num) {
    string ret = msparserPINVOKE.ms_mascotoptions_getExecAfterSearch__SWIG_3(swigCPtr, num);
    return ret;
  }

  /// <summary>
  /// err goes to native code by handle, so anything the native check records in it can be read back
  /// through the same ms_errs wrapper. A null err becomes a zero pointer.
  /// </summary>
  public void checkExecAfterSearch(ms_errs err) {
    msparserPINVOKE.ms_mascotoptions_checkExecAfterSearch(swigCPtr, ms_errs.getCPtr(err));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same handle-passing pattern as checkExecAfterSearch, applied to the column arrangements; any
  /// recorded native failure is thrown here.
  /// </summary>
  public void checkReportBuilderColumnArrangement(ms_errs err) {
    msparserPINVOKE.ms_mascotoptions_checkReportBuilderColumnArrangement(swigCPtr, ms_errs.getCPtr(err));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// addToList is exposed as two overloads, each with its own native entry; omitting it is not the
  /// same as passing false unless native code treats it so.
  /// </summary>
  public void checkSpectrumViewerColourSchemes(ms_errs err, bool addToList) {
    msparserPINVOKE.ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_0(swigCPtr, ms_errs.getCPtr(err), addToList);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void checkSpectrumViewerColourSchemes(ms_errs err) {
    msparserPINVOKE.ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_1(swigCPtr, ms_errs.getCPtr(err));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The crosslink switch and the intact-peptide limit below are independent settings.
  /// </summary>
  public bool isMatchOppositeCrosslinkPairs() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isMatchOppositeCrosslinkPairs(swigCPtr);
    return ret;
  }

  public void setMatchOppositeCrosslinkPairs(bool value) {
    msparserPINVOKE.ms_mascotoptions_setMatchOppositeCrosslinkPairs(swigCPtr, value);
  }

  public int getMaxIntactCrosslinkPeptides() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMaxIntactCrosslinkPeptides(swigCPtr);
    return ret;
  }

  public void setMaxIntactCrosslinkPeptides(int value) {
    msparserPINVOKE.ms_mascotoptions_setMaxIntactCrosslinkPeptides(swigCPtr, value);
  }

  public bool isTransferParsingToNodes() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isTransferParsingToNodes(swigCPtr);
    return ret;
  }

  public void setTransferParsingToNodes(bool value) {
    msparserPINVOKE.ms_mascotoptions_setTransferParsingToNodes(swigCPtr, value);
  }

  /// <summary>
  /// The four thread settings are separate native ints with no managed limits; 0 or -1 is forwarded
  /// as given.
  /// </summary>
  public int getMascotFileProcessingThreads() {
    int ret = msparserPINVOKE.ms_mascotoptions_getMascotFileProcessingThreads(swigCPtr);
    return ret;
  }

  public void setMascotFileProcessingThreads(int value) {
    msparserPINVOKE.ms_mascotoptions_setMascotFileProcessingThreads(swigCPtr, value);
  }

  public int getInputFileParsingThreads() {
    int ret = msparserPINVOKE.ms_mascotoptions_getInputFileParsingThreads(swigCPtr);
    return ret;
  }

  public void setInputFileParsingThreads(int value) {
    msparserPINVOKE.ms_mascotoptions_setInputFileParsingThreads(swigCPtr, value);
  }

  public int getChunkReadingThreads() {
    int ret = msparserPINVOKE.ms_mascotoptions_getChunkReadingThreads(swigCPtr);
    return ret;
  }

  public void setChunkReadingThreads(int value) {
    msparserPINVOKE.ms_mascotoptions_setChunkReadingThreads(swigCPtr, value);
  }

  public int getChunkPreparationThreads() {
    int ret = msparserPINVOKE.ms_mascotoptions_getChunkPreparationThreads(swigCPtr);
    return ret;
  }

  public void setChunkPreparationThreads(int value) {
    msparserPINVOKE.ms_mascotoptions_setChunkPreparationThreads(swigCPtr, value);
  }

  /// <summary>
  /// A plain boolean written and read through its own native entries, with no pending-exception
  /// check.
  /// </summary>
  public bool isMsrSqlQueriesInTransactions() {
    bool ret = msparserPINVOKE.ms_mascotoptions_isMsrSqlQueriesInTransactions(swigCPtr);
    return ret;
  }

  public void setMsrSqlQueriesInTransactions(bool value) {
    msparserPINVOKE.ms_mascotoptions_setMsrSqlQueriesInTransactions(swigCPtr, value);
  }

  /// <summary>
  /// Named get rather than is, unlike the other bool accessors here, but it returns the native bool
  /// the same way.
  /// </summary>
  public bool getAllowEmbeddedConfigInMimeInput() {
    bool ret = msparserPINVOKE.ms_mascotoptions_getAllowEmbeddedConfigInMimeInput(swigCPtr);
    return ret;
  }

  public void setAllowEmbeddedConfigInMimeInput(bool value) {
    msparserPINVOKE.ms_mascotoptions_setAllowEmbeddedConfigInMimeInput(swigCPtr, value);
  }

}

}

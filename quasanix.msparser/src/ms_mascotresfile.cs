/*
 * Gives managed code access to a native results-file object: values read by section and key or by
 * query number, counts for each appended file, an error list, cache and percolator file names, and
 * configuration objects filled from the file. Each instance method passes the stored native
 * pointer and its own arguments to a matching static entry point on msparserPINVOKE. It returns
 * the result as is, cast to an enum, or wrapped in another managed class. Section, schema and task
 * enums cross the boundary as plain ints. Every call shares the one native pointer, and after
 * Dispose the methods pass a zero handle instead.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// Derives from ms_errors. The base constructor receives the pointer as adjusted by the native
/// upcast call, while this class keeps the unadjusted pointer in swigCPtr.
/// </summary>
public class ms_mascotresfile : ms_errors {
  /// <summary>
  /// Native pointer passed to every instance call. HandleRef pairs it with this object so the
  /// wrapper is not collected while a native call that received the handle is still running.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object. The public constructors pass
  /// true, while wrappers built around pointers returned by other native calls pass false.
  /// </summary>
  internal ms_mascotresfile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotresfile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Lets other wrappers pass this object to native calls; a null object becomes a zero handle
  /// rather than throwing.
  /// </summary>
  internal static HandleRef getCPtr(ms_mascotresfile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// The finalizer runs the same Dispose path, so an owning wrapper that was never disposed still
  /// frees its native object when it is collected.
  /// </summary>
  ~ms_mascotresfile() {
    Dispose();
  }

  /// <summary>
  /// The lock serializes a Dispose from user code with one from the finalizer. Example: for an
  /// owning wrapper, the first call deletes the native object and zeroes the handle; a second call
  /// finds a zero handle and goes straight to SuppressFinalize and the base Dispose.
  /// </summary>
  public override void Dispose() {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete call, so no later path can delete the same
          // native object twice.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_mascotresfile(swigCPtr);
        }
        // The handle is zeroed for non-owning wrappers too, so they stop reaching the native
        // object even though they never deleted it.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Once cleanup has run the finalizer is no longer needed.
      GC.SuppressFinalize(this);
      base.Dispose();
    }
  }

  /// <summary>
  /// Static, so it needs no instance. The enum's declaration position is the integer sent; for
  /// example, SEC_SUMMARY is 3.
  /// </summary>
  public static string getSectionName(ms_mascotresfile.section sec) {
    string ret = msparserPINVOKE.ms_mascotresfile_getSectionName((int)sec);
    return ret;
  }

  /// <summary>
  /// The most complete constructor. Each shorter overload below calls its own native entry point
  /// without the trailing arguments, and all of them pass ownership true, so this wrapper frees the
  /// native object. flags is a bitwise OR of FLAGS values; for example, RESFILE_USE_CACHE |
  /// RESFILE_CACHE_IGNORE_DATE_CHANGE gives 1 + 8 = 9.
  /// </summary>
  public ms_mascotresfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory, ms_progress_info progressMonitor) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_0(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory, ms_progress_info.getCPtr(progressMonitor)), true) {
  }

  public ms_mascotresfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_1(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory), true) {
  }

  public ms_mascotresfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_2(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory), true) {
  }

  public ms_mascotresfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_3(szFileName, keepAliveInterval, keepAliveText, flags), true) {
  }

  public ms_mascotresfile(string szFileName, int keepAliveInterval, string keepAliveText) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_4(szFileName, keepAliveInterval, keepAliveText), true) {
  }

  public ms_mascotresfile(string szFileName, int keepAliveInterval) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_5(szFileName, keepAliveInterval), true) {
  }

  public ms_mascotresfile(string szFileName) : this(msparserPINVOKE.new_ms_mascotresfile__SWIG_6(szFileName), true) {
  }

  /// <summary>
  /// Takes only the native pointer and returns the native string unchanged.
  /// </summary>
  public string getMSParserVersion() {
    string ret = msparserPINVOKE.ms_mascotresfile_getMSParserVersion(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The three version parts are forwarded separately and the comparison happens in native code;
  /// only its bool comes back.
  /// </summary>
  public bool versionGreaterOrEqual(int major, int minor, int revision) {
    bool ret = msparserPINVOKE.ms_mascotresfile_versionGreaterOrEqual(swigCPtr, major, minor, revision);
    return ret;
  }

  /// <summary>
  /// The native int is passed through unchanged, and no pending-exception check follows, unlike the
  /// methods here that take out or vector arguments.
  /// </summary>
  public int appendResfile(string filename, int flags, string cacheDirectory) {
    int ret = msparserPINVOKE.ms_mascotresfile_appendResfile__SWIG_0(swigCPtr, filename, flags, cacheDirectory);
    return ret;
  }

  public int appendResfile(string filename, int flags) {
    int ret = msparserPINVOKE.ms_mascotresfile_appendResfile__SWIG_1(swigCPtr, filename, flags);
    return ret;
  }

  public int appendResfile(string filename) {
    int ret = msparserPINVOKE.ms_mascotresfile_appendResfile__SWIG_2(swigCPtr, filename);
    return ret;
  }

  /// <summary>
  /// A zero pointer from native code comes back as null. Otherwise the wrapper is built with
  /// ownership false, so disposing it clears only its own handle and never deletes the native
  /// object.
  /// </summary>
  public ms_mascotresfile getResfile(int id) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_getResfile(swigCPtr, id);
    ms_mascotresfile ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfile(cPtr, false);
    return ret;
  }

  public int getNumberOfResfiles() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumberOfResfiles(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The section enum overloads in this class convert with a plain int cast, so any int cast to
  /// section reaches native code unchanged, whether or not it names a member.
  /// </summary>
  public bool doesSectionExist(ms_mascotresfile.section sec) {
    bool ret = msparserPINVOKE.ms_mascotresfile_doesSectionExist(swigCPtr, (int)sec);
    return ret;
  }

  public bool anyPeptideSummaryMatches(ms_mascotresfile.section sec) {
    bool ret = msparserPINVOKE.ms_mascotresfile_anyPeptideSummaryMatches__SWIG_0(swigCPtr, (int)sec);
    return ret;
  }

  public bool anyPeptideSummaryMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfile_anyPeptideSummaryMatches__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// str and maxLen both go to native code as inputs. A C# string parameter is not updated by the
  /// call, so only the int is returned; getSectionValueStr is the overload that hands a string back
  /// to the caller.
  /// </summary>
  public int getSectionValue(ms_mascotresfile.section sec, string key, string str, int maxLen) {
    int ret = msparserPINVOKE.ms_mascotresfile_getSectionValue(swigCPtr, (int)sec, key, str, maxLen);
    return ret;
  }

  /// <summary>
  /// The int, double and string variants take the same section and key and differ only in the type
  /// the native call returns.
  /// </summary>
  public int getSectionValueInt(ms_mascotresfile.section sec, string key) {
    int ret = msparserPINVOKE.ms_mascotresfile_getSectionValueInt(swigCPtr, (int)sec, key);
    return ret;
  }

  public double getSectionValueDouble(ms_mascotresfile.section sec, string key) {
    double ret = msparserPINVOKE.ms_mascotresfile_getSectionValueDouble(swigCPtr, (int)sec, key);
    return ret;
  }

  public string getSectionValueStr(ms_mascotresfile.section sec, string key) {
    string ret = msparserPINVOKE.ms_mascotresfile_getSectionValueStr(swigCPtr, (int)sec, key);
    return ret;
  }

  /// <summary>
  /// Follows the same pattern as the section readers but is addressed by query number instead of a
  /// section value; str is passed in only, as above.
  /// </summary>
  public int getQuerySectionValue(int query, string key, string str, int maxLen) {
    int ret = msparserPINVOKE.ms_mascotresfile_getQuerySectionValue(swigCPtr, query, key, str, maxLen);
    return ret;
  }

  public int getQuerySectionValueInt(int query, string key) {
    int ret = msparserPINVOKE.ms_mascotresfile_getQuerySectionValueInt(swigCPtr, query, key);
    return ret;
  }

  public double getQuerySectionValueDouble(int query, string key) {
    double ret = msparserPINVOKE.ms_mascotresfile_getQuerySectionValueDouble(swigCPtr, query, key);
    return ret;
  }

  public string getQuerySectionValueStr(int query, string key) {
    string ret = msparserPINVOKE.ms_mascotresfile_getQuerySectionValueStr(swigCPtr, query, key);
    return ret;
  }

  /// <summary>
  /// Here and below, an overload that drops the id or idx argument calls a separate native entry
  /// point rather than supplying a value from managed code.
  /// </summary>
  public int getJobNumber(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfile_getJobNumber__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public int getJobNumber() {
    int ret = msparserPINVOKE.ms_mascotresfile_getJobNumber__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each pointer wrapper is converted with its own getCPtr before the call, and the string result
  /// is returned as is. The shorter overloads omit pPreviousOffset, then pPreviousNum.
  /// </summary>
  public string enumerateSectionKeys(ms_mascotresfile.section sec, int num, SWIGTYPE_p_int pPreviousNum, SWIGTYPE_p_signed___int64 pPreviousOffset) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateSectionKeys__SWIG_0(swigCPtr, (int)sec, num, SWIGTYPE_p_int.getCPtr(pPreviousNum), SWIGTYPE_p_signed___int64.getCPtr(pPreviousOffset));
    return ret;
  }

  public string enumerateSectionKeys(ms_mascotresfile.section sec, int num, SWIGTYPE_p_int pPreviousNum) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateSectionKeys__SWIG_1(swigCPtr, (int)sec, num, SWIGTYPE_p_int.getCPtr(pPreviousNum));
    return ret;
  }

  public string enumerateSectionKeys(ms_mascotresfile.section sec, int num) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateSectionKeys__SWIG_2(swigCPtr, (int)sec, num);
    return ret;
  }

  /// <summary>
  /// Mirrors enumerateSectionKeys, with a query number in place of the section.
  /// </summary>
  public string enumerateQuerySectionKeys(int query, int num, SWIGTYPE_p_int pPreviousNum, SWIGTYPE_p_signed___int64 pPreviousOffset) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateQuerySectionKeys__SWIG_0(swigCPtr, query, num, SWIGTYPE_p_int.getCPtr(pPreviousNum), SWIGTYPE_p_signed___int64.getCPtr(pPreviousOffset));
    return ret;
  }

  public string enumerateQuerySectionKeys(int query, int num, SWIGTYPE_p_int pPreviousNum) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateQuerySectionKeys__SWIG_1(swigCPtr, query, num, SWIGTYPE_p_int.getCPtr(pPreviousNum));
    return ret;
  }

  public string enumerateQuerySectionKeys(int query, int num) {
    string ret = msparserPINVOKE.ms_mascotresfile_enumerateQuerySectionKeys__SWIG_2(swigCPtr, query, num);
    return ret;
  }

  /// <summary>
  /// The error readers pass through whatever the native object reports; this class keeps no managed
  /// copy of the errors.
  /// </summary>
  public int getNumberOfErrors() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumberOfErrors(swigCPtr);
    return ret;
  }

  public int getErrorNumber(int num) {
    int ret = msparserPINVOKE.ms_mascotresfile_getErrorNumber__SWIG_0(swigCPtr, num);
    return ret;
  }

  public int getErrorNumber() {
    int ret = msparserPINVOKE.ms_mascotresfile_getErrorNumber__SWIG_1(swigCPtr);
    return ret;
  }

  public int getLastError() {
    int ret = msparserPINVOKE.ms_mascotresfile_getLastError(swigCPtr);
    return ret;
  }

  public string getErrorString(int num) {
    string ret = msparserPINVOKE.ms_mascotresfile_getErrorString(swigCPtr, num);
    return ret;
  }

  public string getLastErrorString() {
    string ret = msparserPINVOKE.ms_mascotresfile_getLastErrorString(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns nothing and checks for no pending exception; propagateToAppended and resetStartTime
  /// are forwarded as given.
  /// </summary>
  public void resetKeepAlive(int keepAliveInterval, string keepAliveText, bool propagateToAppended, bool resetStartTime) {
    msparserPINVOKE.ms_mascotresfile_resetKeepAlive__SWIG_0(swigCPtr, keepAliveInterval, keepAliveText, propagateToAppended, resetStartTime);
  }

  public void resetKeepAlive(int keepAliveInterval, string keepAliveText, bool propagateToAppended) {
    msparserPINVOKE.ms_mascotresfile_resetKeepAlive__SWIG_1(swigCPtr, keepAliveInterval, keepAliveText, propagateToAppended);
  }

  public void resetKeepAlive(int keepAliveInterval, string keepAliveText) {
    msparserPINVOKE.ms_mascotresfile_resetKeepAlive__SWIG_2(swigCPtr, keepAliveInterval, keepAliveText);
  }

  public int getNumQueries(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumQueries__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public int getNumQueries() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumQueries__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumHits(ms_mascotresfile.section sec) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumHits__SWIG_0(swigCPtr, (int)sec);
    return ret;
  }

  public int getNumHits() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumHits__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumSeqs(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumSeqs__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public int getNumSeqs() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumSeqs__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumSeqsAfterTax(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumSeqsAfterTax__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public int getNumSeqsAfterTax() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumSeqsAfterTax__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumEtSeqsSearched(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumEtSeqsSearched__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public int getNumEtSeqsSearched() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumEtSeqsSearched__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumLibraryEntries(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumLibraryEntries__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public int getNumLibraryEntries() {
    int ret = msparserPINVOKE.ms_mascotresfile_getNumLibraryEntries__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike the other counts for each database, this one comes back as a double.
  /// </summary>
  public double getNumResidues(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfile_getNumResidues__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public double getNumResidues() {
    double ret = msparserPINVOKE.ms_mascotresfile_getNumResidues__SWIG_1(swigCPtr);
    return ret;
  }

  public bool isDatabaseTypeAvailable() {
    bool ret = msparserPINVOKE.ms_mascotresfile_isDatabaseTypeAvailable(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to DATABASE_TYPE without a range check, so a value outside the
  /// enum still produces an enum value, just one with no name.
  /// </summary>
  public DATABASE_TYPE getDatabaseType(int idx) {
    DATABASE_TYPE ret = (DATABASE_TYPE)msparserPINVOKE.ms_mascotresfile_getDatabaseType(swigCPtr, idx);
    return ret;
  }

  public int getReferenceDatabaseNumberOfSL(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_getReferenceDatabaseNumberOfSL(swigCPtr, idx);
    return ret;
  }

  /// <summary>
  /// The returned vector is wrapped with ownership true, so disposing it frees the native vector,
  /// unlike the non-owning wrappers returned elsewhere in this class.
  /// </summary>
  public vectori getSLDatabaseNumbersOfReference(int idx) {
    vectori ret = new vectori(msparserPINVOKE.ms_mascotresfile_getSLDatabaseNumbersOfReference(swigCPtr, idx), true);
    return ret;
  }

  public int getExecTime() {
    int ret = msparserPINVOKE.ms_mascotresfile_getExecTime(swigCPtr);
    return ret;
  }

  public int getDate() {
    int ret = msparserPINVOKE.ms_mascotresfile_getDate(swigCPtr);
    return ret;
  }

  public string getMascotVer() {
    string ret = msparserPINVOKE.ms_mascotresfile_getMascotVer(swigCPtr);
    return ret;
  }

  public string getFastaVer(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_getFastaVer__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public string getFastaVer() {
    string ret = msparserPINVOKE.ms_mascotresfile_getFastaVer__SWIG_1(swigCPtr);
    return ret;
  }

  public string getFastaPath(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_getFastaPath__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public string getFastaPath() {
    string ret = msparserPINVOKE.ms_mascotresfile_getFastaPath__SWIG_1(swigCPtr);
    return ret;
  }

  public string getUniqueTaskID() {
    string ret = msparserPINVOKE.ms_mascotresfile_getUniqueTaskID(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Cast to ms_mascotoptions.DECOY_ALGORITHM with no range check, in the same way as
  /// getDatabaseType.
  /// </summary>
  public ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB(int idx) {
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_getDecoyTypeForDB__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB() {
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_getDecoyTypeForDB__SWIG_1(swigCPtr);
    return ret;
  }

  public double getSLFragmentTolerance(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfile_getSLFragmentTolerance__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public double getSLFragmentTolerance() {
    double ret = msparserPINVOKE.ms_mascotresfile_getSLFragmentTolerance__SWIG_1(swigCPtr);
    return ret;
  }

  public string getSLFragmentToleranceUnit(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_getSLFragmentToleranceUnit__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public string getSLFragmentToleranceUnit() {
    string ret = msparserPINVOKE.ms_mascotresfile_getSLFragmentToleranceUnit__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// isPMF through isErrorTolerant, and the any methods below, each take only the native pointer
  /// and return its bool unchanged.
  /// </summary>
  public bool isPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfile_isPMF(swigCPtr);
    return ret;
  }

  public bool isMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfile_isMSMS(swigCPtr);
    return ret;
  }

  public bool isSQ() {
    bool ret = msparserPINVOKE.ms_mascotresfile_isSQ(swigCPtr);
    return ret;
  }

  public bool isErrorTolerant() {
    bool ret = msparserPINVOKE.ms_mascotresfile_isErrorTolerant(swigCPtr);
    return ret;
  }

  public bool anyPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfile_anyPMF(swigCPtr);
    return ret;
  }

  public bool anyMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfile_anyMSMS(swigCPtr);
    return ret;
  }

  public bool anySQ() {
    bool ret = msparserPINVOKE.ms_mascotresfile_anySQ(swigCPtr);
    return ret;
  }

  public bool anyTag() {
    bool ret = msparserPINVOKE.ms_mascotresfile_anyTag(swigCPtr);
    return ret;
  }

  public double getObservedMass(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_getObservedMass(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// decoy is forwarded to native code; the overload without it calls a different entry point.
  /// </summary>
  public int getObservedCharge(int query, bool decoy) {
    int ret = msparserPINVOKE.ms_mascotresfile_getObservedCharge__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public int getObservedCharge(int query) {
    int ret = msparserPINVOKE.ms_mascotresfile_getObservedCharge__SWIG_1(swigCPtr, query);
    return ret;
  }

  public double getObservedMrValue(int query, bool decoy) {
    double ret = msparserPINVOKE.ms_mascotresfile_getObservedMrValue__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public double getObservedMrValue(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_getObservedMrValue__SWIG_1(swigCPtr, query);
    return ret;
  }

  public double getObservedIntensity(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_getObservedIntensity(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// fullQuery is forwarded as given; the string comes back unchanged.
  /// </summary>
  public string getRepeatSearchString(int query, bool fullQuery) {
    string ret = msparserPINVOKE.ms_mascotresfile_getRepeatSearchString__SWIG_0(swigCPtr, query, fullQuery);
    return ret;
  }

  public string getRepeatSearchString(int query) {
    string ret = msparserPINVOKE.ms_mascotresfile_getRepeatSearchString__SWIG_1(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// id selects a file; the overload without it calls a separate entry point.
  /// </summary>
  public string getFileName(int id) {
    string ret = msparserPINVOKE.ms_mascotresfile_getFileName__SWIG_0(swigCPtr, id);
    return ret;
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_mascotresfile_getFileName__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Builds the wrapper directly from the returned pointer with ownership false, so disposing it
  /// never deletes the native search parameters.
  /// </summary>
  public ms_searchparams _params() {
    ms_searchparams ret = new ms_searchparams(msparserPINVOKE.ms_mascotresfile__params(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// Takes a caller-owned object whose native pointer is handed over through its getCPtr; only the
  /// bool result comes back.
  /// </summary>
  public bool getQuantitation(ms_quant_configfile qfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getQuantitation(swigCPtr, ms_quant_configfile.getCPtr(qfile));
    return ret;
  }

  public bool getQuantitationMethod(ms_quant_method qmethod) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getQuantitationMethod(swigCPtr, ms_quant_method.getCPtr(qmethod));
    return ret;
  }

  public bool getCrosslinkingMethod(ms_crosslinking_method method) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getCrosslinkingMethod(swigCPtr, ms_crosslinking_method.getCPtr(method));
    return ret;
  }

  /// <summary>
  /// The schema enum is sent as its position: XML_SCHEMA_UNIMOD is 1 and XML_SCHEMA_CROSSLINKING is
  /// 3.
  /// </summary>
  public bool setXMLschemaFilePath(ms_mascotresfile.XML_SCHEMA XMLschema, string path) {
    bool ret = msparserPINVOKE.ms_mascotresfile_setXMLschemaFilePath(swigCPtr, (int)XMLschema, path);
    return ret;
  }

  public string getXMLschemaFilePath(ms_mascotresfile.XML_SCHEMA XMLschema) {
    string ret = msparserPINVOKE.ms_mascotresfile_getXMLschemaFilePath(swigCPtr, (int)XMLschema);
    return ret;
  }

  /// <summary>
  /// useSchemaFromResfile is forwarded; the one-argument overload calls its own entry point instead
  /// of supplying a value.
  /// </summary>
  public bool getUnimod(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getUnimod__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public bool getUnimod(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getUnimod__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  public bool getUnimodXL(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getUnimodXL__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public bool getUnimodXL(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getUnimodXL__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  /// <summary>
  /// Returns null for a zero pointer and otherwise a non-owning wrapper, as getResfile does.
  /// </summary>
  public ms_modification getMonoLinkModification(int modNum, int monoLink) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_getMonoLinkModification(swigCPtr, modNum, monoLink);
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    return ret;
  }

  public bool getMasses(ms_masses masses) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getMasses(swigCPtr, ms_masses.getCPtr(masses));
    return ret;
  }

  public bool getEnzyme(ms_enzymefile efile, string enzymeFileName) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getEnzyme__SWIG_0(swigCPtr, ms_enzymefile.getCPtr(efile), enzymeFileName);
    return ret;
  }

  public bool getEnzyme(ms_enzymefile efile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getEnzyme__SWIG_1(swigCPtr, ms_enzymefile.getCPtr(efile));
    return ret;
  }

  public bool getTaxonomy(ms_taxonomyfile tfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getTaxonomy(swigCPtr, ms_taxonomyfile.getCPtr(tfile));
    return ret;
  }

  /// <summary>
  /// Of the two outputKeepAlive overloads, this one sends no task details. The later overload sends
  /// the task enum as an int, together with progress, accession, hit and query values.
  /// </summary>
  public bool outputKeepAlive() {
    bool ret = msparserPINVOKE.ms_mascotresfile_outputKeepAlive__SWIG_0(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Results arrive only through the out parameters. After the native call, any exception recorded
  /// as pending during that call is retrieved and thrown in managed code.
  /// </summary>
  public void getKeepAlive(SWIGTYPE_p_quasanix__ms_mascotresfile__KA_TASK arg0, out int arg1, out string arg2, out int arg3, out int arg4, out string arg5) {
    msparserPINVOKE.ms_mascotresfile_getKeepAlive(swigCPtr, SWIGTYPE_p_quasanix__ms_mascotresfile__KA_TASK.getCPtr(arg0), out arg1, out arg2, out arg3, out arg4, out arg5);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool outputKeepAlive(ms_mascotresfile.KA_TASK kaTask, int percentageComplete, string accession, int hit, int query) {
    bool ret = msparserPINVOKE.ms_mascotresfile_outputKeepAlive__SWIG_1(swigCPtr, (int)kaTask, percentageComplete, accession, hit, query);
    return ret;
  }

  /// <summary>
  /// Returns null for a zero pointer. Otherwise the wrapper is non-owning, so the progress object
  /// is not freed through it.
  /// </summary>
  public ms_progress_info getProgressInfo(bool forPeptideSummary) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_getProgressInfo__SWIG_0(swigCPtr, forPeptideSummary);
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    return ret;
  }

  public ms_progress_info getProgressInfo() {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_getProgressInfo__SWIG_1(swigCPtr);
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    return ret;
  }

  /// <summary>
  /// processed is forwarded; the overload without it calls a separate entry point.
  /// </summary>
  public string getCacheDirectory(bool processed) {
    string ret = msparserPINVOKE.ms_mascotresfile_getCacheDirectory__SWIG_0(swigCPtr, processed);
    return ret;
  }

  public string getCacheDirectory() {
    string ret = msparserPINVOKE.ms_mascotresfile_getCacheDirectory__SWIG_1(swigCPtr);
    return ret;
  }

  public string getCacheFileName() {
    string ret = msparserPINVOKE.ms_mascotresfile_getCacheFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static, so it can be called before any instance exists. The name, flags and cache directory
  /// match constructor arguments, and OUTPUT receives a string from native code. A pending native
  /// exception is thrown after the call, before the result is returned.
  /// </summary>
  public static bool willCreateCache(string szFileName, uint flags, string cacheDirectory, out string OUTPUT) {
    bool ret = msparserPINVOKE.ms_mascotresfile_willCreateCache(szFileName, flags, cacheDirectory, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The native call fills seven out values alongside the string result, while the second overload
  /// writes into a caller-supplied ms_mascotresults_params instead. Both rethrow a pending native
  /// exception.
  /// </summary>
  public string get_ms_mascotresults_params(ms_mascotoptions opts, out uint arg1, out double arg2, out int arg3, out double arg4, out uint arg5, out bool arg6, out uint arg7) {
    string ret = msparserPINVOKE.ms_mascotresfile_get_ms_mascotresults_params__SWIG_0(swigCPtr, ms_mascotoptions.getCPtr(opts), out arg1, out arg2, out arg3, out arg4, out arg5, out arg6, out arg7);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string get_ms_mascotresults_params(ms_mascotoptions opts, ms_mascotresults_params arg1) {
    string ret = msparserPINVOKE.ms_mascotresfile_get_ms_mascotresults_params__SWIG_1(swigCPtr, ms_mascotoptions.getCPtr(opts), ms_mascotresults_params.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Static. filenames and exists are caller-owned vectors passed by native pointer; only a bool is
  /// returned directly, and a pending native exception is rethrown first.
  /// </summary>
  public static bool staticGetPercolatorFileNames(string szDatFileName, string cacheDirectory, string percolatorFeatures, string additionalFeatures, bool useRetentionTimes, VectorString filenames, vectorb exists) {
    bool ret = msparserPINVOKE.ms_mascotresfile_staticGetPercolatorFileNames(szDatFileName, cacheDirectory, percolatorFeatures, additionalFeatures, useRetentionTimes, VectorString.getCPtr(filenames), vectorb.getCPtr(exists));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// setPercolatorFeatures and getPercolatorFileNames act on the same native object through the
  /// shared pointer.
  /// </summary>
  public void setPercolatorFeatures(string percolatorFeatures, string additionalFeatures, bool useRetentionTimes) {
    msparserPINVOKE.ms_mascotresfile_setPercolatorFeatures(swigCPtr, percolatorFeatures, additionalFeatures, useRetentionTimes);
  }

  /// <summary>
  /// The returned VectorString is wrapped with ownership true, so disposing it frees the native
  /// vector.
  /// </summary>
  public VectorString getPercolatorFileNames() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresfile_getPercolatorFileNames(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// Returns a bool and two ints through out parameters. Unlike the other out-parameter methods
  /// here, it checks for no pending exception.
  /// </summary>
  public bool getSrcQueryAndFileIdForMultiFile(int q, out int arg1, out int arg2) {
    bool ret = msparserPINVOKE.ms_mascotresfile_getSrcQueryAndFileIdForMultiFile(swigCPtr, q, out arg1, out arg2);
    return ret;
  }

  /// <summary>
  /// Takes a query number local to one file plus that file's id, and returns the native int as is.
  /// </summary>
  public int getMultiFileQueryNumber(int localQuery, int fileId) {
    int ret = msparserPINVOKE.ms_mascotresfile_getMultiFileQueryNumber(swigCPtr, localQuery, fileId);
    return ret;
  }

  /// <summary>
  /// Hands the caller's error list over by native pointer, then rethrows any pending native
  /// exception.
  /// </summary>
  public void appendErrors(ms_errs errs) {
    msparserPINVOKE.ms_mascotresfile_appendErrors(swigCPtr, ms_errs.getCPtr(errs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getEncodedPercolatorFeatures() {
    string ret = msparserPINVOKE.ms_mascotresfile_getEncodedPercolatorFeatures(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Single-bit values, so they combine with |, and the constructors take the combination as a
  /// uint. Example: RESFILE_USE_CACHE | RESFILE_CACHE_IGNORE_ACC_DUPES is 3.
  /// </summary>
  public enum FLAGS {
    RESFILE_NOFLAG = 0,
    RESFILE_USE_CACHE = 1,
    RESFILE_CACHE_IGNORE_ACC_DUPES = 2,
    RESFILE_USE_PARENT_PARAMS = 4,
    RESFILE_CACHE_IGNORE_DATE_CHANGE = 8
  }

  /// <summary>
  /// Members are numbered by position from 0, and outputKeepAlive sends that number, so KA_LAST is
  /// 8, equal to the count of members before it. Reordering the members changes the numbers native
  /// code receives.
  /// </summary>
  public enum KA_TASK {
    KA_CREATEINDEX_CI,
    KA_READFILE_RF,
    KA_ASSIGNPROTEINS_AP,
    KA_GROUPPROTEINS_GP,
    KA_UNASSIGNEDLIST_UL,
    KA_QUANTITATION,
    KA_CREATECACHE_CC,
    KA_THRESHFORFDR_FDR,
    KA_LAST
  }

  /// <summary>
  /// No method in this class takes this enum; its values are 0, 1 and 2 by position.
  /// </summary>
  public enum PERCOLATOR_FILE_NAMES {
    PERCOLATOR_INPUT_FILE,
    PERCOLATOR_OUTPUT_TARGET,
    PERCOLATOR_OUTPUT_DECOY
  }

  /// <summary>
  /// XML_SCHEMA_LAST is 4, the count of members before it, and reordering changes the ints sent by
  /// the schema path methods.
  /// </summary>
  public enum XML_SCHEMA {
    XML_SCHEMA_QUANTITATION,
    XML_SCHEMA_UNIMOD,
    XML_SCHEMA_DIRECTORY,
    XML_SCHEMA_CROSSLINKING,
    XML_SCHEMA_LAST
  }

  /// <summary>
  /// Numbered by position, from ERR_NO_ERROR at 0 to ERR_LASTONE at 59. The error methods return
  /// plain ints, so comparing their results with these values needs a cast.
  /// </summary>
  public enum err {
    ERR_NO_ERROR,
    ERR_NOMEM,
    ERR_NOSUCHFILE,
    ERR_READINGFILE,
    ERR_QUERYOUTOFRANGE,
    ERR_MISSINGENTRY,
    ERR_PEPSUMMPEPGET,
    ERR_PEPTIDESTR,
    ERR_ACCINPEPTIDESTR,
    ERR_PROTSUMM,
    ERR_PROTSUMMPEP,
    ERR_ADDPEPTIDES,
    ERR_MISSINGHIT,
    ERR_MISSINGSECTION,
    ERR_MISSINGSECTIONEND,
    ERR_MALFORMED_ERR_TOL,
    ERR_NO_ERR_TOL_PARENT,
    ERR_NULL_ACC_PEP_SUM,
    ERR_NULL_ACC_PROT_SUM,
    ERR_DUPE_ACCESSION,
    ERR_UNASSIGNED_PROG,
    ERR_UNASSIGNED_RANGE,
    ERR_UNASSIGNED_UNK,
    ERR_NO_UNIGENE_FILE,
    ERR_DUPLICATE_KEY,
    ERR_OLDRESULTSFILE,
    ERR_MALFORMED_TAG,
    ERR_MALFORMED_DRANGE,
    ERR_INVALID_NUMQUERIES,
    ERR_MALFORMED_TERMS,
    ERR_INVALID_RESFILE,
    ERR_INVALID_PROTDB,
    ERR_UNIGENE_MULTIDB,
    ERR_INVALID_CACHE_DIR,
    ERR_FAIL_OPEN_DAT_FILE,
    ERR_MISSING_CDB_FILE,
    ERR_FAIL_MK_CACHE_DIR,
    ERR_FAIL_MK_CDB_FILE,
    ERR_FAIL_CLOSE_FILE,
    ERR_FAIL_CDB_INIT,
    ERR_INVALID_CDB_FILE,
    ERR_WRITE_CDB_FILE,
    ERR_CDB_TOO_LARGE,
    ERR_NEED_64_BIT,
    ERR_CDB_64_BIT_REMAKE,
    ERR_CDB_OLD_VER_RETRY,
    ERR_CDB_OLD_VER_NO_RETRY,
    ERR_CDB_INCOMPLETE_RETRY,
    ERR_CDB_INCOMPLETE_NO_RETRY,
    ERR_CDB_BEING_CREATED,
    ERR_CDB_FAIL_REMOVE,
    ERR_CDB_FAIL_LOCK,
    ERR_CDB_FAIL_UNLOCK,
    ERR_CDB_SOURCE_CHANGE_RETRY,
    ERR_CDB_SOURCE_CHANGE_NO_RETRY,
    ERR_MISSING_PERCOLATOR_FILE,
    ERR_CANNOT_APPEND_RESFILE,
    ERR_CANNOT_APPEND_RESFILE_NO_FNAMES,
    ERR_RESULTS_NOT_CREATED,
    ERR_LASTONE
  }

  /// <summary>
  /// These positions are the ints sent by every section overload: SEC_PARAMETERS is 0, SEC_QUERY1
  /// is 7, and SEC_NUMSECTIONS is 26, the count of members before it.
  /// </summary>
  public enum section {
    SEC_PARAMETERS,
    SEC_HEADER,
    SEC_MASSES,
    SEC_SUMMARY,
    SEC_MIXTURE,
    SEC_PEPTIDES,
    SEC_PROTEINS,
    SEC_QUERY1,
    SEC_QUANTITATION,
    SEC_UNIMOD,
    SEC_ENZYME,
    SEC_TAXONOMY,
    SEC_DECOYSUMMARY,
    SEC_DECOYMIXTURE,
    SEC_DECOYPEPTIDES,
    SEC_DECOYPROTEINS,
    SEC_ERRTOLSUMMARY,
    SEC_ERRTOLPEPTIDES,
    SEC_SPECTRAL_LIBRARY,
    SEC_LIBRARYPEPTIDES,
    SEC_LIBRARYSUMMARY,
    SEC_CROSSLINK_SUMMARY,
    SEC_CROSSLINK_PEPTIDES,
    SEC_CROSSLINKING,
    SEC_UNIMOD_XL,
    SEC_INDEX,
    SEC_NUMSECTIONS
  }

}

}

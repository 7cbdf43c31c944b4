/*
 * Wraps a native results-file object in a managed class: every query method passes the stored
 * native handle and its arguments to a matching msparserPINVOKE entry point and returns the result
 * as received. The object keeps two views of one native pointer. This class holds the raw pointer,
 * while the base class receives an upcast copy, so base-class code and these overrides address the
 * same native object. The ownership flag swigCMemOwn decides whether Dispose deletes that object,
 * and swigRelease hands ownership elsewhere by clearing the flag before disposing. Methods whose
 * native side can report an error check SWIGPendingException right after the call and throw it in
 * managed code.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

/// <summary>
/// Every override forwards to its own ms_mascotresfile_msr native function rather than to the base
/// wrapper's, so calls run against this native type even through a base-class reference.
/// </summary>
public class ms_mascotresfile_msr : ms_mascotresfilebase {
  /// <summary>
  /// HandleRef ties the native pointer to this wrapper, so the garbage collector cannot finalize
  /// the wrapper while a native call that received the handle is still running.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base constructor gets the pointer after the native upcast, and this class keeps the
  /// original. cMemoryOwn is true when the wrapper must delete the native object on Dispose, and
  /// false for a borrowed object.
  /// </summary>
  internal ms_mascotresfile_msr(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotresfile_msr_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Gives native calls a null handle for a null wrapper, so passing null never dereferences
  /// anything on the managed side.
  /// </summary>
  internal static HandleRef getCPtr(ms_mascotresfile_msr obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership out of this wrapper: the flag is cleared before Dispose, so Dispose zeroes
  /// the handle without deleting, and the saved pointer is returned to the new owner. A null
  /// argument yields a zero handle, and an unowned object throws rather than handing out a pointer
  /// it cannot give away.
  /// </summary>
  internal static HandleRef swigRelease(ms_mascotresfile_msr obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn) throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// The lock serializes concurrent Dispose calls on one instance. Because the handle is zeroed on
  /// the first pass, a second Dispose skips the native delete and only reaches base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // Clearing the flag before the delete means that even if this block were re-entered, the
          // native object would be deleted at most once.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_mascotresfile_msr(swigCPtr);
        }
        // After this, any method on the disposed wrapper passes a zero pointer to native code
        // instead of a dangling one.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs whether or not this class had a live handle, so the base class always releases its
      // own view of the pointer.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The full constructor hands progressMonitor over as its native handle via getCPtr. Each shorter
  /// overload below drops the trailing arguments and calls a separate native entry point that takes
  /// only the arguments given. All of these construct the wrapper with ownership true, so disposing
  /// it deletes the native object.
  /// </summary>
  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory, ms_progress_info progressMonitor) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_0(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory, ms_progress_info.getCPtr(progressMonitor)), true) {
  }

  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_1(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory), true) {
  }

  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_2(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory), true) {
  }

  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval, string keepAliveText, uint flags) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_3(szFileName, keepAliveInterval, keepAliveText, flags), true) {
  }

  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval, string keepAliveText) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_4(szFileName, keepAliveInterval, keepAliveText), true) {
  }

  public ms_mascotresfile_msr(string szFileName, int keepAliveInterval) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_5(szFileName, keepAliveInterval), true) {
  }

  /// <summary>
  /// With only a file name, every other setting comes from the native single-argument constructor.
  /// </summary>
  public ms_mascotresfile_msr(string szFileName) : this(msparserPINVOKE.new_ms_mascotresfile_msr__SWIG_6(szFileName), true) {
  }

  /// <summary>
  /// Passes another file name, flags and cache directory to the native object and returns its int
  /// result unchanged. The two shorter overloads omit trailing arguments in the same way the
  /// constructors do.
  /// </summary>
  public override int appendResfile(string filename, int flags, string cacheDirectory) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_appendResfile__SWIG_0(swigCPtr, filename, flags, cacheDirectory);
    return ret;
  }

  public override int appendResfile(string filename, int flags) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_appendResfile__SWIG_1(swigCPtr, filename, flags);
    return ret;
  }

  public override int appendResfile(string filename) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_appendResfile__SWIG_2(swigCPtr, filename);
    return ret;
  }

  /// <summary>
  /// A zero pointer means no results file for that id, and this returns null. The wrapper built
  /// here does not own its object, so its Dispose never deletes it.
  /// </summary>
  public override ms_mascotresfilebase getResfile(int id) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_msr_getResfile(swigCPtr, id);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, false);
    return ret;
  }

  /// <summary>
  /// Returns the count held natively; getResfile and the per-file overloads below take ids that
  /// refer to the same set of appended files.
  /// </summary>
  public override int getNumberOfResfiles() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumberOfResfiles(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each property below comes in two forms. One takes a file id or index and calls the __SWIG_0
  /// entry point. The other takes no argument and calls __SWIG_1, which decides natively which
  /// value to report.
  /// </summary>
  public override int getJobNumber(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getJobNumber__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public override int getJobNumber() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getJobNumber__SWIG_1(swigCPtr);
    return ret;
  }

  public override int getNumQueries(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumQueries__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public override int getNumQueries() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumQueries__SWIG_1(swigCPtr);
    return ret;
  }

  public override int getNumSeqs(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumSeqs__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override int getNumSeqs() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumSeqs__SWIG_1(swigCPtr);
    return ret;
  }

  public override int getNumSeqsAfterTax(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumSeqsAfterTax__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override int getNumSeqsAfterTax() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumSeqsAfterTax__SWIG_1(swigCPtr);
    return ret;
  }

  public override int getNumEtSeqsSearched(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumEtSeqsSearched__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override int getNumEtSeqsSearched() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumEtSeqsSearched__SWIG_1(swigCPtr);
    return ret;
  }

  public override int getNumLibraryEntries(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumLibraryEntries__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override int getNumLibraryEntries() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getNumLibraryEntries__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Residue counts come back as double rather than int, matching the native return type.
  /// </summary>
  public override double getNumResidues(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getNumResidues__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override double getNumResidues() {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getNumResidues__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A separate availability check exists ahead of getDatabaseType, which callers can consult
  /// before asking for a per-index type.
  /// </summary>
  public override bool isDatabaseTypeAvailable() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_isDatabaseTypeAvailable(swigCPtr);
    return ret;
  }

  public override DATABASE_TYPE getDatabaseType(int idx) {
    // The native int is cast straight to DATABASE_TYPE with no range check, so a value outside the
    // enum's members still comes through as an unnamed enum value.
    DATABASE_TYPE ret = (DATABASE_TYPE)msparserPINVOKE.ms_mascotresfile_msr_getDatabaseType(swigCPtr, idx);
    return ret;
  }

  public override int getReferenceDatabaseNumberOfSL(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getReferenceDatabaseNumberOfSL(swigCPtr, idx);
    return ret;
  }

  public override vectori getSLDatabaseNumbersOfReference(int idx) {
    // The returned vectori is created with ownership true, so each call allocates a new wrapper
    // whose Dispose frees that native vector.
    vectori ret = new vectori(msparserPINVOKE.ms_mascotresfile_msr_getSLDatabaseNumbersOfReference(swigCPtr, idx), true);
    return ret;
  }

  public override int getExecTime() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getExecTime(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The date is returned as a plain int, exactly as the native side gives it; no conversion to a
  /// managed date type is done here.
  /// </summary>
  public override int getDate() {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getDate(swigCPtr);
    return ret;
  }

  public override string getMascotVer() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getMascotVer(swigCPtr);
    return ret;
  }

  public override string getFastaVer(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFastaVer__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override string getFastaVer() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFastaVer__SWIG_1(swigCPtr);
    return ret;
  }

  public override string getFastaPath(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFastaPath__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override string getFastaPath() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFastaPath__SWIG_1(swigCPtr);
    return ret;
  }

  public override string getUniqueTaskID() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getUniqueTaskID(swigCPtr);
    return ret;
  }

  public override ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB(int idx) {
    // As with getDatabaseType, the native int is cast to DECOY_ALGORITHM without validation.
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_msr_getDecoyTypeForDB__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB() {
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_msr_getDecoyTypeForDB__SWIG_1(swigCPtr);
    return ret;
  }

  public override double getSLFragmentTolerance(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getSLFragmentTolerance__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override double getSLFragmentTolerance() {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getSLFragmentTolerance__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The tolerance value and its unit come from two separate native calls, so a caller needs both
  /// with the same idx to interpret the number.
  /// </summary>
  public override string getSLFragmentToleranceUnit(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getSLFragmentToleranceUnit__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override string getSLFragmentToleranceUnit() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getSLFragmentToleranceUnit__SWIG_1(swigCPtr);
    return ret;
  }

  public override string getSLExecCommand(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getSLExecCommand__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public override string getSLExecCommand() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getSLExecCommand__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The is* checks and the any* checks below each make a single native call with no arguments
  /// beyond the handle; nothing is cached on the managed side, so repeated calls re-query the
  /// native object.
  /// </summary>
  public override bool isPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_isPMF(swigCPtr);
    return ret;
  }

  public override bool isMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_isMSMS(swigCPtr);
    return ret;
  }

  public override bool isSQ() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_isSQ(swigCPtr);
    return ret;
  }

  public override bool isErrorTolerant() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_isErrorTolerant(swigCPtr);
    return ret;
  }

  public override bool anyPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyPMF(swigCPtr);
    return ret;
  }

  public override bool anyMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyMSMS(swigCPtr);
    return ret;
  }

  public override bool anySQ() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anySQ(swigCPtr);
    return ret;
  }

  public override bool anyTag() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyTag(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The isDecoy overload passes the flag through. The argument-free overload calls a different
  /// native function rather than supplying a flag value here.
  /// </summary>
  public override bool anyFastaMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyFastaMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public override bool anyFastaMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyFastaMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public override bool anySpectralLibraryMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anySpectralLibraryMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public override bool anySpectralLibraryMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anySpectralLibraryMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public override bool anyErrorTolerantMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyErrorTolerantMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public override bool anyErrorTolerantMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyErrorTolerantMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public override bool anyCrosslinkedMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyCrosslinkedMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public override bool anyCrosslinkedMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_anyCrosslinkedMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public override double getObservedMass(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedMass(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// With decoy given, __SWIG_0 is used; otherwise __SWIG_1 takes the query number alone.
  /// </summary>
  public override int getObservedCharge(int query, bool decoy) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedCharge__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public override int getObservedCharge(int query) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedCharge__SWIG_1(swigCPtr, query);
    return ret;
  }

  public override double getObservedMrValue(int query, bool decoy) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedMrValue__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public override double getObservedMrValue(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedMrValue__SWIG_1(swigCPtr, query);
    return ret;
  }

  public override double getObservedIntensity(int query) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getObservedIntensity(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// fullQuery is forwarded as is, and the shorter overload leaves the choice to the native side.
  /// </summary>
  public override string getRepeatSearchString(int query, bool fullQuery) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getRepeatSearchString__SWIG_0(swigCPtr, query, fullQuery);
    return ret;
  }

  public override string getRepeatSearchString(int query) { 
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getRepeatSearchString__SWIG_1(swigCPtr, query);
    return ret;
  }

  public override string getFileName(int id) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFileName__SWIG_0(swigCPtr, id);
    return ret;
  }

  public override string getFileName() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getFileName__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The config object is passed as its native handle, so the native call works on the caller's
  /// object directly. The bool result comes back unchanged.
  /// </summary>
  public override bool getQuantitation(ms_quant_configfile qfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getQuantitation(swigCPtr, ms_quant_configfile.getCPtr(qfile));
    return ret;
  }

  /// <summary>
  /// useSchemaFromResfile is forwarded as is, and the one-argument overload calls a separate native
  /// function.
  /// </summary>
  public override bool getUnimod(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getUnimod__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public override bool getUnimod(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getUnimod__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  public override bool getUnimodXL(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getUnimodXL__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public override bool getUnimodXL(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getUnimodXL__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  /// <summary>
  /// The overload with enzymeFileName passes the name as a string alongside the enzyme file's
  /// handle.
  /// </summary>
  public override bool getEnzyme(ms_enzymefile efile, string enzymeFileName) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getEnzyme__SWIG_0(swigCPtr, ms_enzymefile.getCPtr(efile), enzymeFileName);
    return ret;
  }

  public override bool getEnzyme(ms_enzymefile efile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getEnzyme__SWIG_1(swigCPtr, ms_enzymefile.getCPtr(efile));
    return ret;
  }

  public override bool getTaxonomy(ms_taxonomyfile tfile) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getTaxonomy(swigCPtr, ms_taxonomyfile.getCPtr(tfile));
    return ret;
  }

  /// <summary>
  /// processed selects between two native behaviours, and the argument-free form calls __SWIG_1.
  /// </summary>
  public override string getCacheDirectory(bool processed) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getCacheDirectory__SWIG_0(swigCPtr, processed);
    return ret;
  }

  public override string getCacheDirectory() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getCacheDirectory__SWIG_1(swigCPtr);
    return ret;
  }

  public override string getCacheFileName() {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getCacheFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both out parameters are written by the native call through marshalling, so C# guarantees they
  /// are assigned when this returns, whatever the bool result.
  /// </summary>
  public override bool getSrcQueryAndFileIdForMultiFile(int q, out int OUTPUT, out int arg2) {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_getSrcQueryAndFileIdForMultiFile(swigCPtr, q, out OUTPUT, out arg2);
    return ret;
  }

  /// <summary>
  /// Takes a local query number and a file id and returns the native int without adjustment.
  /// </summary>
  public override int getMultiFileQueryNumber(int localQuery, int fileId) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getMultiFileQueryNumber(swigCPtr, localQuery, fileId);
    return ret;
  }

  public override bool hasEnzyme() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_hasEnzyme(swigCPtr);
    return ret;
  }

  public override bool hasRT() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_hasRT(swigCPtr);
    return ret;
  }

  public override bool hasQuantitation() {
    bool ret = msparserPINVOKE.ms_mascotresfile_msr_hasQuantitation(swigCPtr);
    return ret;
  }

  public override ms_inputquery getInputQuery(int queryNum) {
    // Each call wraps a newly returned native pointer with ownership true, so every ms_inputquery
    // obtained here should be disposed to free its native memory.
    ms_inputquery ret = new ms_inputquery(msparserPINVOKE.ms_mascotresfile_msr_getInputQuery(swigCPtr, queryNum), true);
    return ret;
  }

  /// <summary>
  /// The two vectors are passed by handle, so the native side writes into the caller's collections.
  /// The pending-exception check must follow the call directly, so that a native error surfaces as
  /// a managed exception before the caller reads those vectors.
  /// </summary>
  public override void getHeaderKeyValues(VectorString OUTPUT, VectorString arg1) {
    msparserPINVOKE.ms_mascotresfile_msr_getHeaderKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override void getSearchParametersKeyValues(VectorString OUTPUT, VectorString arg1) {
    msparserPINVOKE.ms_mascotresfile_msr_getSearchParametersKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Same pattern as the header and search-parameter variants, but the second collection is a
  /// vectord of doubles.
  /// </summary>
  public override void getMassesKeyValues(VectorString OUTPUT, vectord arg1) {
    msparserPINVOKE.ms_mascotresfile_msr_getMassesKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), vectord.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override string getHeaderValue(string key) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getHeaderValue(swigCPtr, key);
    // ret is only returned when no exception is pending, so a caller never sees a value produced
    // alongside a native error.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override string getSearchParameter(string key) {
    string ret = msparserPINVOKE.ms_mascotresfile_msr_getSearchParameter(swigCPtr, key);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override double getMassValue(string key) {
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getMassValue(swigCPtr, key);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Both output collections are filled through their handles. The int result is returned only
  /// after the pending-exception check passes.
  /// </summary>
  public override int getLibraryMods(VectorString modNames, vectord modDeltas) {
    int ret = msparserPINVOKE.ms_mascotresfile_msr_getLibraryMods(swigCPtr, VectorString.getCPtr(modNames), vectord.getCPtr(modDeltas));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public override SWIGTYPE_p_int64_t getQmatch(int query, ms_peptide.PSM_TYPE pepType) {
    // pepType is cast to int for the native call. The int64 result comes back as an owned pointer
    // wrapper, and each call allocates a new one that needs disposing.
    SWIGTYPE_p_int64_t ret = new SWIGTYPE_p_int64_t(msparserPINVOKE.ms_mascotresfile_msr_getQmatch(swigCPtr, query, (int)pepType), true);
    return ret;
  }

  public override double getQplughole(int query, ms_peptide.PSM_TYPE pepType) {
    // Takes the same query and PSM type arguments as getQmatch, but returns a plain double, so no
    // wrapper is allocated.
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getQplughole(swigCPtr, query, (int)pepType);
    return ret;
  }

  public override double getFirstPassThreshold() {
    // A single native call with no arguments beyond the handle, with no caching and no error
    // check.
    double ret = msparserPINVOKE.ms_mascotresfile_msr_getFirstPassThreshold(swigCPtr);
    return ret;
  }

}

}

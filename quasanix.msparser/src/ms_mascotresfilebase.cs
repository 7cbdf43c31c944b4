/*
 * Wraps a native results-file object in a managed class: each instance holds a HandleRef to the
 * native object, and every instance method forwards that handle and its arguments to a matching
 * msparserPINVOKE entry point. On the way in, enums are cast to int; on the way out, pointers
 * become wrapper objects. Instances come from the static createResfile overloads, whose wrappers
 * own the native object, or from getResfile, whose wrappers do not. Ownership lives in the
 * inherited swigCMemOwn flag: Dispose deletes the native object only while it is set, and
 * swigRelease clears it to hand the pointer elsewhere. Calls that can raise a native error check
 * SWIGPendingException afterwards and rethrow it in managed code.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Inherits from ms_errors, so one native object is seen through two handles: this class's swigCPtr
/// and the base class's own handle, built from the upcast pointer passed in the constructor.
/// </summary>
public class ms_mascotresfilebase : ms_errors {
  /// <summary>
  /// Pointer to the native object as this class's type. Every instance method passes it unchanged.
  /// After Dispose it is zero, so later calls hand a zero pointer to the native entry points.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object: the createResfile overloads pass
  /// true, while getResfile passes false. The base class receives the pointer as converted by
  /// ms_mascotresfilebase_SWIGUpcast, and swigCPtr keeps the unconverted cPtr, so each level holds
  /// the address that matches its own type.
  /// </summary>
  internal ms_mascotresfilebase(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotresfilebase_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Lets other wrappers pass this object to native calls. A null wrapper becomes a zero handle
  /// instead of throwing, so native functions see a zero pointer for a missing argument.
  /// </summary>
  internal static HandleRef getCPtr(ms_mascotresfilebase obj) {
    // Returning the stored HandleRef, not a bare IntPtr, keeps the wrapper reachable for the
    // duration of the interop call, so the garbage collector cannot finalize it mid-call.
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership of the native object out of this wrapper and returns its handle. The
  /// wrapper is disposed, but the native object is left alive for whoever takes the pointer. The
  /// `new` modifier hides the base class's version for this type. A null argument yields a zero
  /// handle.
  /// </summary>
  internal static new HandleRef swigRelease(ms_mascotresfilebase obj) {
    if (obj != null) {
      // Only an owning wrapper can give ownership away. Releasing a view obtained from getResfile
      // or getProgressInfo throws instead of handing out a pointer nobody may delete.
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      // The handle is captured before Dispose, because Dispose replaces swigCPtr with a zero
      // handle.
      HandleRef ptr = obj.swigCPtr;
      // Clearing the flag first makes the following Dispose skip delete_ms_mascotresfilebase, so
      // the native object survives and the returned pointer stays valid.
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// Deletes the native object at most once, and only when this wrapper owns it, then hands on to
  /// the base class. Repeated calls do nothing at this level, because the handle is zero after the
  /// first call.
  /// </summary>
  protected override void Dispose(bool disposing) {
    // Locking the wrapper serializes concurrent Dispose calls, whether from user code or the
    // finalizer path, so two threads cannot both pass the ownership check and delete twice.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the native delete. If the delete call throws, a later
          // Dispose will not try again, and base.Dispose later sees the shared flag already false.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_mascotresfilebase(swigCPtr);
        }
        // The handle is zeroed whether or not this wrapper owned the object. A non-owning view
        // therefore stops pointing at native memory it has no control over.
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs inside the lock and after this level's cleanup, so the base class always observes
      // swigCMemOwn already cleared.
      base.Dispose(disposing);
    }
  }

  public string getMSParserVersion() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getMSParserVersion(swigCPtr);
    return ret;
  }

  public bool versionGreaterOrEqual(int major, int minor, int revision) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_versionGreaterOrEqual(swigCPtr, major, minor, revision);
    return ret;
  }

  /// <summary>
  /// Three overloads pick three distinct native entry points. The shorter ones pass nothing for
  /// flags or cacheDirectory, leaving those values to the native side. The returned int is passed
  /// back unchanged.
  /// </summary>
  public virtual int appendResfile(string filename, int flags, string cacheDirectory) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_appendResfile__SWIG_0(swigCPtr, filename, flags, cacheDirectory);
    return ret;
  }

  public virtual int appendResfile(string filename, int flags) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_appendResfile__SWIG_1(swigCPtr, filename, flags);
    return ret;
  }

  public virtual int appendResfile(string filename) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_appendResfile__SWIG_2(swigCPtr, filename);
    return ret;
  }

  /// <summary>
  /// A zero pointer from native code becomes null. Otherwise a new non-owning wrapper is built on
  /// every call, so disposing it never deletes the native object. Two calls with the same id return
  /// distinct managed objects, and reference equality between them is false.
  /// </summary>
  public virtual ms_mascotresfilebase getResfile(int id) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_getResfile(swigCPtr, id);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, false);
    return ret;
  }

  public virtual int getNumberOfResfiles() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumberOfResfiles(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The parameterless overload calls a separate native entry point rather than supplying a
  /// resfileID here. The id is not range-checked on the managed side.
  /// </summary>
  public virtual int getJobNumber(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getJobNumber__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public virtual int getJobNumber() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getJobNumber__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumberOfErrors() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumberOfErrors(swigCPtr);
    return ret;
  }

  /// <summary>
  /// num is forwarded unchecked. Any range handling for an out-of-bounds index happens in native
  /// code, not here.
  /// </summary>
  public int getErrorNumber(int num) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getErrorNumber__SWIG_0(swigCPtr, num);
    return ret;
  }

  public int getErrorNumber() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getErrorNumber__SWIG_1(swigCPtr);
    return ret;
  }

  public int getLastError() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getLastError(swigCPtr);
    return ret;
  }

  public string getErrorString(int num) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getErrorString(swigCPtr, num);
    return ret;
  }

  public string getLastErrorString() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getLastErrorString(swigCPtr);
    return ret;
  }

  /// <summary>
  /// errs goes through ms_errs.getCPtr, so null arrives as a zero pointer. Any exception recorded
  /// by the native call is rethrown here, before the method returns.
  /// </summary>
  public void appendErrors(ms_errs errs) {
    msparserPINVOKE.ms_mascotresfilebase_appendErrors(swigCPtr, ms_errs.getCPtr(errs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Three overloads map to three native entry points. Each shorter overload drops the last boolean
  /// rather than passing a value for it.
  /// </summary>
  public void resetKeepAlive(int keepAliveInterval, string keepAliveText, bool propagateToAppended, bool resetStartTime) {
    msparserPINVOKE.ms_mascotresfilebase_resetKeepAlive__SWIG_0(swigCPtr, keepAliveInterval, keepAliveText, propagateToAppended, resetStartTime);
  }

  public void resetKeepAlive(int keepAliveInterval, string keepAliveText, bool propagateToAppended) {
    msparserPINVOKE.ms_mascotresfilebase_resetKeepAlive__SWIG_1(swigCPtr, keepAliveInterval, keepAliveText, propagateToAppended);
  }

  public void resetKeepAlive(int keepAliveInterval, string keepAliveText) {
    msparserPINVOKE.ms_mascotresfilebase_resetKeepAlive__SWIG_2(swigCPtr, keepAliveInterval, keepAliveText);
  }

  /// <summary>
  /// This and the following counters follow one pattern: an overload taking an index or id, and a
  /// parameterless twin with its own native entry point. Neither validates the index before the
  /// call.
  /// </summary>
  public virtual int getNumQueries(int resfileID) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumQueries__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

  public virtual int getNumQueries() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumQueries__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual int getNumSeqs(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumSeqs__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual int getNumSeqs() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumSeqs__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual int getNumSeqsAfterTax(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumSeqsAfterTax__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual int getNumSeqsAfterTax() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumSeqsAfterTax__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual int getNumEtSeqsSearched(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumEtSeqsSearched__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual int getNumEtSeqsSearched() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumEtSeqsSearched__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual int getNumLibraryEntries(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumLibraryEntries__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual int getNumLibraryEntries() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getNumLibraryEntries__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Unlike the other counters this one is a double. Converting the result to int overflows for
  /// totals above int.MaxValue (2147483647).
  /// </summary>
  public virtual double getNumResidues(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getNumResidues__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual double getNumResidues() {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getNumResidues__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual bool isDatabaseTypeAvailable() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_isDatabaseTypeAvailable(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast straight to DATABASE_TYPE. A value with no named member still converts
  /// without error and shows up as a bare number.
  /// </summary>
  public virtual DATABASE_TYPE getDatabaseType(int idx) {
    DATABASE_TYPE ret = (DATABASE_TYPE)msparserPINVOKE.ms_mascotresfilebase_getDatabaseType(swigCPtr, idx);
    return ret;
  }

  public virtual int getReferenceDatabaseNumberOfSL(int idx) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getReferenceDatabaseNumberOfSL(swigCPtr, idx);
    return ret;
  }

  /// <summary>
  /// The returned vectori owns its native vector, because it is built with true. Disposing it frees
  /// that vector, and each call allocates a fresh one.
  /// </summary>
  public virtual vectori getSLDatabaseNumbersOfReference(int idx) {
    vectori ret = new vectori(msparserPINVOKE.ms_mascotresfilebase_getSLDatabaseNumbersOfReference(swigCPtr, idx), true);
    return ret;
  }

  public virtual int getExecTime() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getExecTime(swigCPtr);
    return ret;
  }

  public virtual int getDate() {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getDate(swigCPtr);
    return ret;
  }

  public virtual string getMascotVer() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getMascotVer(swigCPtr);
    return ret;
  }

  public virtual string getFastaVer(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFastaVer__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual string getFastaVer() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFastaVer__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual string getFastaPath(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFastaPath__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual string getFastaPath() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFastaPath__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual string getUniqueTaskID() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getUniqueTaskID(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native int is cast unchecked to ms_mascotoptions.DECOY_ALGORITHM, as with getDatabaseType.
  /// The parameterless overload calls its own entry point.
  /// </summary>
  public virtual ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB(int idx) {
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfilebase_getDecoyTypeForDB__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB() {
    ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfilebase_getDecoyTypeForDB__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual double getSLFragmentTolerance(int idx) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getSLFragmentTolerance__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual double getSLFragmentTolerance() {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getSLFragmentTolerance__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual string getSLFragmentToleranceUnit(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getSLFragmentToleranceUnit__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual string getSLFragmentToleranceUnit() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getSLFragmentToleranceUnit__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual string getSLExecCommand(int idx) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getSLExecCommand__SWIG_0(swigCPtr, idx);
    return ret;
  }

  public virtual string getSLExecCommand() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getSLExecCommand__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual bool isPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_isPMF(swigCPtr);
    return ret;
  }

  public virtual bool isMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_isMSMS(swigCPtr);
    return ret;
  }

  public virtual bool isSQ() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_isSQ(swigCPtr);
    return ret;
  }

  public virtual bool isErrorTolerant() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_isErrorTolerant(swigCPtr);
    return ret;
  }

  public virtual bool anyPMF() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyPMF(swigCPtr);
    return ret;
  }

  public virtual bool anyMSMS() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyMSMS(swigCPtr);
    return ret;
  }

  public virtual bool anySQ() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anySQ(swigCPtr);
    return ret;
  }

  public virtual bool anyTag() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyTag(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The isDecoy overload and the parameterless one reach different native entry points. The same
  /// pairing repeats for the spectral-library, error-tolerant and crosslinked variants below.
  /// </summary>
  public virtual bool anyFastaMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyFastaMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public virtual bool anyFastaMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyFastaMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual bool anySpectralLibraryMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anySpectralLibraryMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public virtual bool anySpectralLibraryMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anySpectralLibraryMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual bool anyErrorTolerantMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyErrorTolerantMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public virtual bool anyErrorTolerantMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyErrorTolerantMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual bool anyCrosslinkedMatches(bool isDecoy) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyCrosslinkedMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

  public virtual bool anyCrosslinkedMatches() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_anyCrosslinkedMatches__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual double getObservedMass(int query) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getObservedMass(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// query is passed through unchanged. The decoy flag exists only on the two-argument overload,
  /// and the one-argument form lets the native side decide.
  /// </summary>
  public virtual int getObservedCharge(int query, bool decoy) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getObservedCharge__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public virtual int getObservedCharge(int query) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getObservedCharge__SWIG_1(swigCPtr, query);
    return ret;
  }

  public virtual double getObservedMrValue(int query, bool decoy) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getObservedMrValue__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

  public virtual double getObservedMrValue(int query) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getObservedMrValue__SWIG_1(swigCPtr, query);
    return ret;
  }

  public virtual double getObservedIntensity(int query) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getObservedIntensity(swigCPtr, query);
    return ret;
  }

  /// <summary>
  /// fullQuery is forwarded as given. The one-argument overload uses a separate entry point without
  /// it.
  /// </summary>
  public virtual string getRepeatSearchString(int query, bool fullQuery) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getRepeatSearchString__SWIG_0(swigCPtr, query, fullQuery);
    return ret;
  }

  public virtual string getRepeatSearchString(int query) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getRepeatSearchString__SWIG_1(swigCPtr, query);
    return ret;
  }

  public virtual string getFileName(int id) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFileName__SWIG_0(swigCPtr, id);
    return ret;
  }

  public virtual string getFileName() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getFileName__SWIG_1(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Named with a leading underscore because params is a reserved C# keyword. The result is a
  /// non-owning wrapper and is not null-checked, so a zero native pointer still produces a wrapper
  /// object rather than null.
  /// </summary>
  public ms_searchparams _params() {
    ms_searchparams ret = new ms_searchparams(msparserPINVOKE.ms_mascotresfilebase__params(swigCPtr), false);
    return ret;
  }

  /// <summary>
  /// qfile is passed by handle through getCPtr, so a null argument reaches native code as a zero
  /// pointer. The bool result is returned unchanged.
  /// </summary>
  public virtual bool getQuantitation(ms_quant_configfile qfile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getQuantitation(swigCPtr, ms_quant_configfile.getCPtr(qfile));
    return ret;
  }

  /// <summary>
  /// The XML_SCHEMA value is cast to int for the call. For example, XML_SCHEMA_UNIMOD is sent as 1,
  /// matching its position in the enum.
  /// </summary>
  public bool setXMLschemaFilePath(XML_SCHEMA XMLschema, string path) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_setXMLschemaFilePath(swigCPtr, (int)XMLschema, path);
    return ret;
  }

  public string getXMLschemaFilePath(XML_SCHEMA XMLschema) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getXMLschemaFilePath(swigCPtr, (int)XMLschema);
    return ret;
  }

  public bool getQuantitationMethod(ms_quant_method qmethod) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getQuantitationMethod(swigCPtr, ms_quant_method.getCPtr(qmethod));
    return ret;
  }

  public bool getCrosslinkingMethod(ms_crosslinking_method method) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getCrosslinkingMethod(swigCPtr, ms_crosslinking_method.getCPtr(method));
    return ret;
  }

  /// <summary>
  /// The useSchemaFromResfile flag exists only on the two-argument overload. The same pairing
  /// appears in getUnimodXL below.
  /// </summary>
  public virtual bool getUnimod(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getUnimod__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public virtual bool getUnimod(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getUnimod__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  public virtual bool getUnimodXL(ms_umod_configfile ufile, bool useSchemaFromResfile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getUnimodXL__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

  public virtual bool getUnimodXL(ms_umod_configfile ufile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getUnimodXL__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

  /// <summary>
  /// Returns null for a zero pointer, otherwise a non-owning ms_modification wrapper that does not
  /// delete the native object on Dispose.
  /// </summary>
  public ms_modification getMonoLinkModification(int modNum, int monoLink) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_getMonoLinkModification(swigCPtr, modNum, monoLink);
    ms_modification ret = (cPtr == IntPtr.Zero) ? null : new ms_modification(cPtr, false);
    return ret;
  }

  public bool getMasses(ms_masses masses) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getMasses(swigCPtr, ms_masses.getCPtr(masses));
    return ret;
  }

  /// <summary>
  /// enzymeFileName is only sent by the two-argument overload. Each overload calls a different
  /// native entry point.
  /// </summary>
  public virtual bool getEnzyme(ms_enzymefile efile, string enzymeFileName) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getEnzyme__SWIG_0(swigCPtr, ms_enzymefile.getCPtr(efile), enzymeFileName);
    return ret;
  }

  public virtual bool getEnzyme(ms_enzymefile efile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getEnzyme__SWIG_1(swigCPtr, ms_enzymefile.getCPtr(efile));
    return ret;
  }

  public virtual bool getTaxonomy(ms_taxonomyfile tfile) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getTaxonomy(swigCPtr, ms_taxonomyfile.getCPtr(tfile));
    return ret;
  }

  /// <summary>
  /// This overload takes no arguments. The one further down passes a KA_TASK, a percentage and
  /// position details instead.
  /// </summary>
  public bool outputKeepAlive() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_outputKeepAlive__SWIG_0(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The first parameter is an opaque wrapper whose handle is passed via getCPtr. The five out
  /// values are assigned by the interop call itself, before any pending native exception is
  /// rethrown.
  /// </summary>
  public void getKeepAlive(SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK OUTPUT, out int arg1, out string arg2, out int arg3, out int arg4, out string arg5) {
    msparserPINVOKE.ms_mascotresfilebase_getKeepAlive(swigCPtr, SWIGTYPE_p_quasanix__ms_mascotresfilebase__KA_TASK.getCPtr(OUTPUT), out arg1, out arg2, out arg3, out arg4, out arg5);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// kaTask is cast to int, so KA_READFILE_RF is sent as 1. The other values are forwarded
  /// unchanged.
  /// </summary>
  public bool outputKeepAlive(KA_TASK kaTask, int percentageComplete, string accession, int hit, int query) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_outputKeepAlive__SWIG_1(swigCPtr, (int)kaTask, percentageComplete, accession, hit, query);
    return ret;
  }

  /// <summary>
  /// Both overloads return null for a zero pointer, otherwise a non-owning ms_progress_info wrapper
  /// that the caller should not expect to free anything.
  /// </summary>
  public ms_progress_info getProgressInfo(bool forPeptideSummary) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_getProgressInfo__SWIG_0(swigCPtr, forPeptideSummary);
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    return ret;
  }

  public ms_progress_info getProgressInfo() {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_getProgressInfo__SWIG_1(swigCPtr);
    ms_progress_info ret = (cPtr == IntPtr.Zero) ? null : new ms_progress_info(cPtr, false);
    return ret;
  }

  public virtual string getCacheDirectory(bool processed) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getCacheDirectory__SWIG_0(swigCPtr, processed);
    return ret;
  }

  public virtual string getCacheDirectory() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getCacheDirectory__SWIG_1(swigCPtr);
    return ret;
  }

  public virtual string getCacheFileName() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getCacheFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The parameter is spelled params_ because params is a C# keyword. opts and params_ are passed
  /// by handle, and a pending native exception is rethrown before the string is returned.
  /// </summary>
  public string get_ms_mascotresults_params(ms_mascotoptions opts, ms_mascotresults_params params_) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_get_ms_mascotresults_params__SWIG_0(swigCPtr, ms_mascotoptions.getCPtr(opts), ms_mascotresults_params.getCPtr(params_));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The string-based overload does not check for a pending native exception. The two overloads
  /// taking ms_mascotoptions do check and rethrow.
  /// </summary>
  public void setPercolatorFeatures(string percolatorFeatures, string additionalFeatures, bool useRetentionTimes) {
    msparserPINVOKE.ms_mascotresfilebase_setPercolatorFeatures__SWIG_0(swigCPtr, percolatorFeatures, additionalFeatures, useRetentionTimes);
  }

  public void setPercolatorFeatures(ms_mascotoptions options, string additionalFeatures, VectorString adapterParameters) {
    msparserPINVOKE.ms_mascotresfilebase_setPercolatorFeatures__SWIG_1(swigCPtr, ms_mascotoptions.getCPtr(options), additionalFeatures, VectorString.getCPtr(adapterParameters));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setPercolatorFeatures(ms_mascotoptions options, string additionalFeatures) {
    msparserPINVOKE.ms_mascotresfilebase_setPercolatorFeatures__SWIG_2(swigCPtr, ms_mascotoptions.getCPtr(options), additionalFeatures);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The returned VectorString owns its native vector, so each call allocates a new one that the
  /// caller should dispose.
  /// </summary>
  public VectorString getPercolatorFileNames() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresfilebase_getPercolatorFileNames(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// The two out values are filled by the interop call. The bool result is returned as given, and q
  /// is not validated here.
  /// </summary>
  public virtual bool getSrcQueryAndFileIdForMultiFile(int q, out int OUTPUT, out int arg2) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_getSrcQueryAndFileIdForMultiFile(swigCPtr, q, out OUTPUT, out arg2);
    return ret;
  }

  public virtual int getMultiFileQueryNumber(int localQuery, int fileId) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getMultiFileQueryNumber(swigCPtr, localQuery, fileId);
    return ret;
  }

  public string getEncodedPercolatorFeatures() {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getEncodedPercolatorFeatures(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A static method, so no instance handle is passed. filenames and exists are caller-owned
  /// vectors passed by handle rather than returned, and a pending native exception is rethrown
  /// afterwards.
  /// </summary>
  public static bool staticGetPercolatorFileNames(string szFileName, string cacheDirectory, string percolatorFeatures, string additionalFeatures, bool useRetentionTimes, VectorString filenames, vectorb exists) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_staticGetPercolatorFileNames__SWIG_0(szFileName, cacheDirectory, percolatorFeatures, additionalFeatures, useRetentionTimes, VectorString.getCPtr(filenames), vectorb.getCPtr(exists));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static bool staticGetPercolatorFileNames(string szFileName, string cacheDirectory, ms_mascotoptions options, string additionalFeatures, VectorString adapterParameters, VectorString filenames, vectorb exists) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_staticGetPercolatorFileNames__SWIG_1(szFileName, cacheDirectory, ms_mascotoptions.getCPtr(options), additionalFeatures, VectorString.getCPtr(adapterParameters), VectorString.getCPtr(filenames), vectorb.getCPtr(exists));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Here flags is a uint, whereas appendResfile takes an int. Values built from the FLAGS enum
  /// need a cast: (uint)(FLAGS.RESFILE_USE_CACHE | FLAGS.RESFILE_CACHE_IGNORE_ACC_DUPES) is 0x1 |
  /// 0x2 = 3.
  /// </summary>
  public static bool willCreateCache(string szFileName, uint flags, string cacheDirectory, out string OUTPUT) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_willCreateCache__SWIG_0(szFileName, flags, cacheDirectory, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes options and an application name instead of raw flags, and returns a string and a uint
  /// through out parameters, both assigned by the interop call.
  /// </summary>
  public static bool willCreateCache(string szFileName, ms_mascotoptions opts, string applicationName, out string OUTPUT, out uint arg4) {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_willCreateCache__SWIG_1(szFileName, ms_mascotoptions.getCPtr(opts), applicationName, out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the seven values as out parameters instead of filling an ms_mascotresults_params
  /// object. The string result is returned only when no native exception is pending.
  /// </summary>
  public string get_ms_mascotresults_params(ms_mascotoptions opts, out uint OUTPUT, out double arg2, out int arg3, out double arg4, out uint arg5, out bool arg6, out uint arg7) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_get_ms_mascotresults_params__SWIG_1(swigCPtr, ms_mascotoptions.getCPtr(opts), out OUTPUT, out arg2, out arg3, out arg4, out arg5, out arg6, out arg7);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The native int is cast to RESFILE_TYPE without checking, and a pending native exception is
  /// rethrown before the value is returned.
  /// </summary>
  public static RESFILE_TYPE resfileType(string fileName) {
    RESFILE_TYPE ret = (RESFILE_TYPE)msparserPINVOKE.ms_mascotresfilebase_resfileType(fileName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Seven overloads, each dropping the trailing parameter and calling its own entry point. For
  /// example, createResfile(name) reaches entry point _6 with only the file name. Every overload
  /// returns null for a zero pointer, otherwise an owning wrapper whose Dispose deletes the native
  /// object.
  /// </summary>
  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory, ms_progress_info progressMonitor) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_0(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory, ms_progress_info.getCPtr(progressMonitor));
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_1(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_2(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval, string keepAliveText, uint flags) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_3(szFileName, keepAliveInterval, keepAliveText, flags);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval, string keepAliveText) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_4(szFileName, keepAliveInterval, keepAliveText);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName, int keepAliveInterval) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_5(szFileName, keepAliveInterval);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public static ms_mascotresfilebase createResfile(string szFileName) {
    IntPtr cPtr = msparserPINVOKE.ms_mascotresfilebase_createResfile__SWIG_6(szFileName);
    ms_mascotresfilebase ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfilebase(cPtr, true);
    return ret;
  }

  public virtual bool hasEnzyme() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_hasEnzyme(swigCPtr);
    return ret;
  }

  public virtual bool hasRT() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_hasRT(swigCPtr);
    return ret;
  }

  public virtual bool hasQuantitation() {
    bool ret = msparserPINVOKE.ms_mascotresfilebase_hasQuantitation(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The wrapper is built with ownership true and without a null check. Each call yields a new
  /// ms_inputquery that frees its native object on Dispose.
  /// </summary>
  public virtual ms_inputquery getInputQuery(int queryNum) {
    ms_inputquery ret = new ms_inputquery(msparserPINVOKE.ms_mascotresfilebase_getInputQuery(swigCPtr, queryNum), true);
    return ret;
  }

  /// <summary>
  /// Both vectors are passed by handle. A null argument becomes a zero pointer through getCPtr, and
  /// a pending native exception is rethrown afterwards. The two methods below follow the same
  /// shape.
  /// </summary>
  public virtual void getHeaderKeyValues(VectorString OUTPUT, VectorString arg1) {
    msparserPINVOKE.ms_mascotresfilebase_getHeaderKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual void getSearchParametersKeyValues(VectorString OUTPUT, VectorString arg1) {
    msparserPINVOKE.ms_mascotresfilebase_getSearchParametersKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual void getMassesKeyValues(VectorString OUTPUT, vectord arg1) {
    msparserPINVOKE.ms_mascotresfilebase_getMassesKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), vectord.getCPtr(arg1));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// key is forwarded as given, and any native exception raised for it is rethrown here instead of
  /// producing a return value.
  /// </summary>
  public virtual string getHeaderValue(string key) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getHeaderValue(swigCPtr, key);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual string getSearchParameter(string key) {
    string ret = msparserPINVOKE.ms_mascotresfilebase_getSearchParameter(swigCPtr, key);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual double getMassValue(string key) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getMassValue(swigCPtr, key);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// modNames and modDeltas are passed by handle. The int result is returned only if no native
  /// exception is pending.
  /// </summary>
  public virtual int getLibraryMods(VectorString modNames, vectord modDeltas) {
    int ret = msparserPINVOKE.ms_mascotresfilebase_getLibraryMods(swigCPtr, VectorString.getCPtr(modNames), vectord.getCPtr(modDeltas));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// pepType is cast to int. The result is an owning wrapper around an opaque pointer type, created
  /// fresh on every call.
  /// </summary>
  public virtual SWIGTYPE_p_int64_t getQmatch(int query, ms_peptide.PSM_TYPE pepType) {
    SWIGTYPE_p_int64_t ret = new SWIGTYPE_p_int64_t(msparserPINVOKE.ms_mascotresfilebase_getQmatch(swigCPtr, query, (int)pepType), true);
    return ret;
  }

  public virtual double getQplughole(int query, ms_peptide.PSM_TYPE pepType) {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getQplughole(swigCPtr, query, (int)pepType);
    return ret;
  }

  public virtual double getFirstPassThreshold() {
    double ret = msparserPINVOKE.ms_mascotresfilebase_getFirstPassThreshold(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Bit values meant to be combined with |. RESFILE_NOFLAG is 0, and RESFILE_USE_CACHE |
  /// RESFILE_CACHE_IGNORE_DATE_CHANGE is 0x1 | 0x8 = 9.
  /// </summary>
  public enum FLAGS {
    RESFILE_NOFLAG = 0,
    RESFILE_USE_CACHE = 0x1,
    RESFILE_CACHE_IGNORE_ACC_DUPES = 0x2,
    RESFILE_USE_PARENT_PARAMS = 0x4,
    RESFILE_CACHE_IGNORE_DATE_CHANGE=0x8
  }
;

  /// <summary>
  /// Numbered implicitly from 0, so KA_CREATECACHE_CC is 6 and KA_LAST is 8, the count of the
  /// members before it. outputKeepAlive sends these as int.
  /// </summary>
  public enum KA_TASK {
    KA_CREATEINDEX_CI = 0,
    KA_READFILE_RF,
    KA_ASSIGNPROTEINS_AP,
    KA_GROUPPROTEINS_GP,
    KA_UNASSIGNEDLIST_UL,
    KA_QUANTITATION,
    KA_CREATECACHE_CC,
    KA_THRESHFORFDR_FDR,

    KA_LAST
  }
;

  /// <summary>
  /// Implicit values 0, 1 and 2. The trailing comma after the last member is allowed in C#.
  /// </summary>
  public enum PERCOLATOR_FILE_NAMES {
    PERCOLATOR_INPUT_FILE,
    PERCOLATOR_OUTPUT_TARGET,
    PERCOLATOR_OUTPUT_DECOY,
  }
;

  /// <summary>
  /// Values 0, 1 and 2, produced by resfileType from the native int it receives.
  /// </summary>
  public enum RESFILE_TYPE {
    RESFILE_DAT28,
    RESFILE_MSR,
    RESFILE_UNKNOWN
  }
;

  /// <summary>
  /// XML_SCHEMA_QUANTITATION through XML_SCHEMA_CROSSLINKING are 0 to 3, and XML_SCHEMA_LAST is 4,
  /// the number of members before it. They are cast to int by setXMLschemaFilePath and
  /// getXMLschemaFilePath.
  /// </summary>
  public enum XML_SCHEMA {
    XML_SCHEMA_QUANTITATION,
    XML_SCHEMA_UNIMOD,
    XML_SCHEMA_DIRECTORY,
    XML_SCHEMA_CROSSLINKING,

    XML_SCHEMA_LAST
  }
;

}

}

/*
 * Wraps a native results-file object in a managed class. Each public member forwards its arguments
 * to a matching entry point on msparserPINVOKE, passing the native handle held in swigCPtr. Enums
 * cross that boundary as plain ints and are cast back on return. The public constructors call a
 * native constructor overload and take ownership of the pointer it returns. The internal
 * constructor also gives ms_mascotresfilebase an upcast pointer, so base-class calls reach the
 * same native object. Dispose deletes an owned native object once, under a lock, and then zeroes
 * the handle, so any later call passes a zero handle.
 */
namespace quasanix.msparser
{
    using System;


    /// <summary>
    /// Overloads that differ only by a trailing argument each call their own native entry point.
    /// Omitted arguments are never filled in on the managed side.
    /// </summary>
    public class ms_mascotresfile_dat : ms_mascotresfilebase {
        /// <summary>
        /// Native pointer used by every call in this class. It pairs the pointer with this wrapper
        /// so the wrapper stays reachable while a native call runs. Dispose resets it to a zero
        /// handle.
        /// </summary>
        private System.Runtime.InteropServices.HandleRef swigCPtr;

        /// <summary>
        /// cMemoryOwn true means Dispose deletes the native object; false, as getResfile passes,
        /// means the wrapper only borrows it. The base class receives the pointer converted by the
        /// upcast call, while this class keeps cPtr itself for its own calls.
        /// </summary>
        internal ms_mascotresfile_dat(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_mascotresfile_dat_SWIGUpcast(cPtr), cMemoryOwn)
        {
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        /// <summary>
        /// Lets callers pass a possibly null wrapper to native code: null becomes a handle with a
        /// zero pointer instead of throwing.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_mascotresfile_dat obj)
        {
            return (obj == null)?new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero):obj.swigCPtr;
        }

        /// <summary>
        /// Hands the native object over to the caller and leaves this wrapper empty. It throws
        /// ApplicationException if the wrapper was only borrowing the object. A null argument
        /// yields a zero handle and changes nothing.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_mascotresfile_dat obj)
        {
            if (obj != null)
            {
                if (!obj.swigCMemOwn)
                {
                    throw new ApplicationException("Cannot release ownership as memory is not owned");
                }
                // The handle must be copied out first, because the Dispose call below replaces
                // swigCPtr with a zero handle.
                System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
                // Ownership is cleared before Dispose so that Dispose skips the native delete.
                // Without this the returned pointer would point at freed memory.
                obj.swigCMemOwn = false;
                obj.Dispose();
                return ptr;
            }
            else
            {
                return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
            }
        }

        /// <summary>
        /// The lock keeps two threads that dispose at once from both deleting the native object.
        /// After the first run the handle is zero, so repeated calls skip the native part and only
        /// reach base.Dispose again.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            lock(this)
            {
                if (swigCPtr.Handle != IntPtr.Zero) {
                    if (swigCMemOwn)
                    {
                        // The flag is cleared before the delete call, so re-entry during deletion
                        // cannot delete the object a second time.
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_mascotresfile_dat(swigCPtr);
                    }
                    // The handle is zeroed even for a borrowed wrapper, so no later call on this
                    // wrapper reaches the native object.
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
                }
                // Runs inside the same lock, so the base class's own cleanup is serialized with
                // this class's cleanup.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// ERR_NO_ERROR is 0 and each later member is one more than the one before, up to
        /// ERR_LASTONE. Inserting or reordering a member shifts every value after it.
        /// </summary>
        public enum err {
            ERR_NO_ERROR = 0,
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
        /// Values start at 0 and count up with no gaps, and they are passed to native code as ints.
        /// SEC_NUMSECTIONS is 28, which is the number of members before it (SEC_PARAMETERS = 0
        /// through SEC_INDEX = 27). That makes it usable as an exclusive loop bound. Reordering
        /// members changes the ints sent to native code.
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

	        SEC_ERRTOLDECOYSUMMARY,
	        SEC_ERRTOLDECOYPEPTIDES,

	        SEC_INDEX,

            SEC_NUMSECTIONS
        }

        /// <summary>
        /// Static, so no file has to be open. The enum is cast to int and the native side returns
        /// the name string.
        /// </summary>
        public static string getSectionName(section sec) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSectionName((int)sec);
    return ret;
  }

        /// <summary>
        /// Maps a peptide-match type to its summary section through native code. The returned int
        /// is cast to section without a range check, so a value outside the declared members comes
        /// back as an unnamed enum value.
        /// </summary>
        public static section getSummarySection(ms_peptide.PSM_TYPE pepType) {
            section ret = (section)msparserPINVOKE.ms_mascotresfile_dat_getSummarySection((int)pepType);
    return ret;
  }

        /// <summary>
        /// Works like getSummarySection, but asks native code for the section that holds the
        /// peptides for the given match type.
        /// </summary>
        public static section getPeptideSection(ms_peptide.PSM_TYPE pepType) {
            section ret = (section)msparserPINVOKE.ms_mascotresfile_dat_getPeptideSection((int)pepType);
    return ret;
  }

        /// <summary>
        /// Longest constructor overload; every shorter overload below drops one trailing argument.
        /// The progress monitor is converted with getCPtr, so passing null sends a zero pointer.
        /// All constructors pass true, so this wrapper owns the native object and Dispose deletes
        /// it.
        /// </summary>
        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory, ms_progress_info progressMonitor) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_0(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory, ms_progress_info.getCPtr(progressMonitor)), true) {
        }

        /// <summary>
        /// The same as the overload above without a progress monitor; it calls a separate native
        /// constructor.
        /// </summary>
        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory, string XMLschemaDirectory) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_1(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory, XMLschemaDirectory), true) {
        }

        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval, string keepAliveText, uint flags, string cacheDirectory) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_2(szFileName, keepAliveInterval, keepAliveText, flags, cacheDirectory), true) {
        }

        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval, string keepAliveText, uint flags) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_3(szFileName, keepAliveInterval, keepAliveText, flags), true) {
        }

        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval, string keepAliveText) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_4(szFileName, keepAliveInterval, keepAliveText), true) {
        }

        public ms_mascotresfile_dat(string szFileName, int keepAliveInterval) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_5(szFileName, keepAliveInterval), true) {
        }

        /// <summary>
        /// Takes only the file name; every other setting is left to the native constructor overload
        /// it calls.
        /// </summary>
        public ms_mascotresfile_dat(string szFileName) : this(msparserPINVOKE.new_ms_mascotresfile_dat__SWIG_6(szFileName), true) {
        }

        /// <summary>
        /// Adds another results file to the native object and returns the native int result
        /// unchanged. The two- and one-argument overloads below call their own native entry points.
        /// </summary>
        public override int appendResfile(string filename, int flags, string cacheDirectory) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_appendResfile__SWIG_0(swigCPtr, filename, flags, cacheDirectory);
    return ret;
  }

        public override int appendResfile(string filename, int flags) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_appendResfile__SWIG_1(swigCPtr, filename, flags);
    return ret;
  }

        public override int appendResfile(string filename) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_appendResfile__SWIG_2(swigCPtr, filename);
    return ret;
  }

        /// <summary>
        /// The returned wrapper is created with ownership false, so disposing it never deletes the
        /// native object it points to. A zero pointer from native code becomes null. The result is
        /// always wrapped as ms_mascotresfile_dat, whatever ms_mascotresfilebase type the caller
        /// expects.
        /// </summary>
        public override ms_mascotresfilebase getResfile(int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresfile_dat_getResfile(swigCPtr, id);
            ms_mascotresfile_dat ret = (cPtr == IntPtr.Zero) ? null : new ms_mascotresfile_dat(cPtr, false);
            return ret;
  }

        /// <summary>
        /// Native count of results files held by this object; the id given to getResfile,
        /// getJobNumber and getFileName refers to these files.
        /// </summary>
        public override int getNumberOfResfiles() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumberOfResfiles(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The section enum is sent as its int value. For example SEC_SUMMARY is sent as 3.
        /// </summary>
        public bool doesSectionExist(section sec) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_doesSectionExist(swigCPtr, (int)sec);
    return ret;
  }

        /// <summary>
        /// The section-taking overload lets the caller name which summary section to inspect. The
        /// overload below calls a separate native entry point with no section argument.
        /// </summary>
        public bool anyPeptideSummaryMatches(section sec) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyPeptideSummaryMatches__SWIG_0(swigCPtr, (int)sec);
    return ret;
  }

        public bool anyPeptideSummaryMatches() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyPeptideSummaryMatches__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Like the other isDecoy pairs below, the no-argument overload does not pass false here;
        /// it calls its own native entry point.
        /// </summary>
        public override bool anyFastaMatches(bool isDecoy) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyFastaMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

        public override bool anyFastaMatches() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyFastaMatches__SWIG_1(swigCPtr);
    return ret;
  }

        public override bool anySpectralLibraryMatches(bool isDecoy) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anySpectralLibraryMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

        public override bool anySpectralLibraryMatches() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anySpectralLibraryMatches__SWIG_1(swigCPtr);
    return ret;
  }

        public override bool anyErrorTolerantMatches(bool isDecoy) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyErrorTolerantMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

        public override bool anyErrorTolerantMatches() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyErrorTolerantMatches__SWIG_1(swigCPtr);
    return ret;
  }

        public override bool anyCrosslinkedMatches(bool isDecoy) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyCrosslinkedMatches__SWIG_0(swigCPtr, isDecoy);
    return ret;
  }

        public override bool anyCrosslinkedMatches() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyCrosslinkedMatches__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Reads a keyed value from the chosen section. The caller's str and maxLen go to native
        /// code as given, and the int result is returned unchanged. The typed variants below return
        /// the value directly instead.
        /// </summary>
        public int getSectionValue(section sec, string key, string str, int maxLen) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getSectionValue(swigCPtr, (int)sec, key, str, maxLen);
    return ret;
  }

        /// <summary>
        /// Returns the section value as whatever int the native side produces; no parsing or
        /// checking happens here.
        /// </summary>
        public int getSectionValueInt(section sec, string key) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getSectionValueInt(swigCPtr, (int)sec, key);
    return ret;
  }

        public double getSectionValueDouble(section sec, string key) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getSectionValueDouble(swigCPtr, (int)sec, key);
    return ret;
  }

        /// <summary>
        /// Returns the value as a managed string produced by the P/Invoke layer.
        /// </summary>
        public string getSectionValueStr(section sec, string key) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSectionValueStr(swigCPtr, (int)sec, key);
    return ret;
  }

        /// <summary>
        /// Same family as getSectionValue, but addressed by query number instead of by a section
        /// enum.
        /// </summary>
        public int getQuerySectionValue(int query, string key, string str, int maxLen) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getQuerySectionValue(swigCPtr, query, key, str, maxLen);
    return ret;
  }

        public int getQuerySectionValueInt(int query, string key) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getQuerySectionValueInt(swigCPtr, query, key);
    return ret;
  }

        public double getQuerySectionValueDouble(int query, string key) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getQuerySectionValueDouble(swigCPtr, query, key);
    return ret;
  }

        /// <summary>
        /// String form of the per-query lookup; query and key go to native code unchecked.
        /// </summary>
        public string getQuerySectionValueStr(int query, string key) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getQuerySectionValueStr(swigCPtr, query, key);
    return ret;
  }

        /// <summary>
        /// resfileID selects one of the files counted by getNumberOfResfiles. The overload below
        /// omits it and calls a separate entry point.
        /// </summary>
        public override int getJobNumber(int resfileID) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getJobNumber__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

        public override int getJobNumber() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getJobNumber__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Lists a key of a section by position num. The optional pPreviousNum and pPreviousOffset
        /// wrappers go to native code through their getCPtr handles. The shorter overloads omit
        /// them and call separate native entry points.
        /// </summary>
        public string enumerateSectionKeys(section sec, int num, SWIGTYPE_p_int pPreviousNum, SWIGTYPE_p_signed___int64 pPreviousOffset) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateSectionKeys__SWIG_0(swigCPtr, (int)sec, num, SWIGTYPE_p_int.getCPtr(pPreviousNum), SWIGTYPE_p_signed___int64.getCPtr(pPreviousOffset));
    return ret;
  }

        public string enumerateSectionKeys(section sec, int num, SWIGTYPE_p_int pPreviousNum) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateSectionKeys__SWIG_1(swigCPtr, (int)sec, num, SWIGTYPE_p_int.getCPtr(pPreviousNum));
    return ret;
  }

        public string enumerateSectionKeys(section sec, int num) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateSectionKeys__SWIG_2(swigCPtr, (int)sec, num);
    return ret;
  }

        /// <summary>
        /// Same as enumerateSectionKeys, but walks the keys of one query section selected by
        /// number.
        /// </summary>
        public string enumerateQuerySectionKeys(int query, int num, SWIGTYPE_p_int pPreviousNum, SWIGTYPE_p_signed___int64 pPreviousOffset) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateQuerySectionKeys__SWIG_0(swigCPtr, query, num, SWIGTYPE_p_int.getCPtr(pPreviousNum), SWIGTYPE_p_signed___int64.getCPtr(pPreviousOffset));
    return ret;
  }

        public string enumerateQuerySectionKeys(int query, int num, SWIGTYPE_p_int pPreviousNum) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateQuerySectionKeys__SWIG_1(swigCPtr, query, num, SWIGTYPE_p_int.getCPtr(pPreviousNum));
    return ret;
  }

        public string enumerateQuerySectionKeys(int query, int num) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_enumerateQuerySectionKeys__SWIG_2(swigCPtr, query, num);
    return ret;
  }

        /// <summary>
        /// resfileID selects which appended file's query count to return; the no-argument overload
        /// calls its own entry point.
        /// </summary>
        public override int getNumQueries(int resfileID) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumQueries__SWIG_0(swigCPtr, resfileID);
    return ret;
  }

        public override int getNumQueries() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumQueries__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The section-taking overload counts hits in the given section. The overload below has no
        /// section argument and calls a different entry point.
        /// </summary>
        public int getNumHits(section sec) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumHits__SWIG_0(swigCPtr, (int)sec);
    return ret;
  }

        public int getNumHits() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumHits__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// idx is passed through unchecked. Like the other idx-taking overloads below, it has a
        /// separate native counterpart without idx.
        /// </summary>
        public override int getNumSeqs(int idx) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumSeqs__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override int getNumSeqs() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumSeqs__SWIG_1(swigCPtr);
    return ret;
  }

        public override int getNumSeqsAfterTax(int idx) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumSeqsAfterTax__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override int getNumSeqsAfterTax() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumSeqsAfterTax__SWIG_1(swigCPtr);
    return ret;
  }

        public override int getNumEtSeqsSearched(int idx) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumEtSeqsSearched__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override int getNumEtSeqsSearched() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumEtSeqsSearched__SWIG_1(swigCPtr);
    return ret;
  }

        public override int getNumLibraryEntries(int idx) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumLibraryEntries__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override int getNumLibraryEntries() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getNumLibraryEntries__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Returns a double rather than an int, unlike the other count methods near it.
        /// </summary>
        public override double getNumResidues(int idx) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getNumResidues__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override double getNumResidues() {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getNumResidues__SWIG_1(swigCPtr);
    return ret;
  }

        public override bool isDatabaseTypeAvailable() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_isDatabaseTypeAvailable(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The native int is cast to DATABASE_TYPE with no range check.
        /// </summary>
        public override DATABASE_TYPE getDatabaseType(int idx) {
            DATABASE_TYPE ret = (DATABASE_TYPE)msparserPINVOKE.ms_mascotresfile_dat_getDatabaseType(swigCPtr, idx);
    return ret;
  }

        public override int getReferenceDatabaseNumberOfSL(int idx) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getReferenceDatabaseNumberOfSL(swigCPtr, idx);
    return ret;
  }

        /// <summary>
        /// The vector wrapper is created with its ownership flag set, the same way this class
        /// treats objects it constructs. The caller therefore controls when that native vector is
        /// released.
        /// </summary>
        public override vectori getSLDatabaseNumbersOfReference(int idx) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresfile_dat_getSLDatabaseNumbersOfReference(swigCPtr, idx), true);
            return ret;
  }

        public override int getExecTime() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getExecTime(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Returned as the raw native int; no conversion to a .NET date type is done here.
        /// </summary>
        public override int getDate() {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getDate(swigCPtr);
    return ret;
  }

        public override string getMascotVer() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getMascotVer(swigCPtr);
    return ret;
  }

        public override string getFastaVer(int idx) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFastaVer__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override string getFastaVer() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFastaVer__SWIG_1(swigCPtr);
    return ret;
  }

        public override string getFastaPath(int idx) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFastaPath__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override string getFastaPath() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFastaPath__SWIG_1(swigCPtr);
    return ret;
  }

        public override string getUniqueTaskID() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getUniqueTaskID(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The native int is cast to DECOY_ALGORITHM without validation; the overload below has no
        /// idx and calls its own entry point.
        /// </summary>
        public override ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB(int idx) {
            ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_dat_getDecoyTypeForDB__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override ms_mascotoptions.DECOY_ALGORITHM getDecoyTypeForDB() {
            ms_mascotoptions.DECOY_ALGORITHM ret = (ms_mascotoptions.DECOY_ALGORITHM)msparserPINVOKE.ms_mascotresfile_dat_getDecoyTypeForDB__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// idx and no-idx pairs continue here for the tolerance, its unit and the exec command,
        /// each with separate native entry points.
        /// </summary>
        public override double getSLFragmentTolerance(int idx) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getSLFragmentTolerance__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override double getSLFragmentTolerance() {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getSLFragmentTolerance__SWIG_1(swigCPtr);
    return ret;
  }

        public override string getSLFragmentToleranceUnit(int idx) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSLFragmentToleranceUnit__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override string getSLFragmentToleranceUnit() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSLFragmentToleranceUnit__SWIG_1(swigCPtr);
    return ret;
  }

        public override string getSLExecCommand(int idx) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSLExecCommand__SWIG_0(swigCPtr, idx);
    return ret;
  }

        public override string getSLExecCommand() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSLExecCommand__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The flags from here to anyTag each come from one native call with no argument beyond the
        /// handle.
        /// </summary>
        public override bool isPMF() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_isPMF(swigCPtr);
    return ret;
  }

        public override bool isMSMS() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_isMSMS(swigCPtr);
    return ret;
  }

        public override bool isSQ() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_isSQ(swigCPtr);
    return ret;
  }

        public override bool isErrorTolerant() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_isErrorTolerant(swigCPtr);
    return ret;
  }

        public override bool anyPMF() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyPMF(swigCPtr);
    return ret;
  }

        public override bool anyMSMS() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyMSMS(swigCPtr);
    return ret;
  }

        public override bool anySQ() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anySQ(swigCPtr);
    return ret;
  }

        public override bool anyTag() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_anyTag(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The query number is passed unchecked; whatever native code returns for an out-of-range
        /// query is returned as is.
        /// </summary>
        public override double getObservedMass(int query) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedMass(swigCPtr, query);
    return ret;
  }

        /// <summary>
        /// decoy picks between target and decoy data on the native side. The one-argument overload
        /// below calls a separate entry point rather than passing false.
        /// </summary>
        public override int getObservedCharge(int query, bool decoy) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedCharge__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

        public override int getObservedCharge(int query) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedCharge__SWIG_1(swigCPtr, query);
    return ret;
  }

        public override double getObservedMrValue(int query, bool decoy) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedMrValue__SWIG_0(swigCPtr, query, decoy);
    return ret;
  }

        public override double getObservedMrValue(int query) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedMrValue__SWIG_1(swigCPtr, query);
    return ret;
  }

        public override double getObservedIntensity(int query) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getObservedIntensity(swigCPtr, query);
    return ret;
  }

        /// <summary>
        /// fullQuery is forwarded as given; the shorter overload calls its own entry point.
        /// </summary>
        public override string getRepeatSearchString(int query, bool fullQuery) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getRepeatSearchString__SWIG_0(swigCPtr, query, fullQuery);
    return ret;
  }

        public override string getRepeatSearchString(int query) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getRepeatSearchString__SWIG_1(swigCPtr, query);
    return ret;
  }

        /// <summary>
        /// id selects an appended file. The no-argument overload calls a separate native entry
        /// point.
        /// </summary>
        public override string getFileName(int id) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFileName__SWIG_0(swigCPtr, id);
    return ret;
  }

        public override string getFileName() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getFileName__SWIG_1(swigCPtr);
    return ret;
  }

        /// <summary>
        /// The wrapped native pointer of qfile goes to native code and the bool result is returned.
        /// The getUnimod, getUnimodXL, getEnzyme and getTaxonomy methods below follow the same
        /// pattern with their own file types.
        /// </summary>
        public override bool getQuantitation(ms_quant_configfile qfile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getQuantitation(swigCPtr, ms_quant_configfile.getCPtr(qfile));
    return ret;
  }

        /// <summary>
        /// useSchemaFromResfile is forwarded as given; the shorter overload calls a separate native
        /// entry point.
        /// </summary>
        public override bool getUnimod(ms_umod_configfile ufile, bool useSchemaFromResfile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getUnimod__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

        public override bool getUnimod(ms_umod_configfile ufile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getUnimod__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

        public override bool getUnimodXL(ms_umod_configfile ufile, bool useSchemaFromResfile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getUnimodXL__SWIG_0(swigCPtr, ms_umod_configfile.getCPtr(ufile), useSchemaFromResfile);
    return ret;
  }

        public override bool getUnimodXL(ms_umod_configfile ufile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getUnimodXL__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(ufile));
    return ret;
  }

        public override bool getEnzyme(ms_enzymefile efile, string enzymeFileName) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getEnzyme__SWIG_0(swigCPtr, ms_enzymefile.getCPtr(efile), enzymeFileName);
    return ret;
  }

        public override bool getEnzyme(ms_enzymefile efile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getEnzyme__SWIG_1(swigCPtr, ms_enzymefile.getCPtr(efile));
    return ret;
  }

        public override bool getTaxonomy(ms_taxonomyfile tfile) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getTaxonomy(swigCPtr, ms_taxonomyfile.getCPtr(tfile));
    return ret;
  }

        /// <summary>
        /// processed is forwarded to native code; the overload below calls a separate entry point
        /// without it.
        /// </summary>
        public override string getCacheDirectory(bool processed) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getCacheDirectory__SWIG_0(swigCPtr, processed);
    return ret;
  }

        public override string getCacheDirectory() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getCacheDirectory__SWIG_1(swigCPtr);
    return ret;
  }

        public override string getCacheFileName() {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getCacheFileName(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Native code assigns both out arguments, OUTPUT and arg2, and returns a bool. q is the
        /// combined query number. getMultiFileQueryNumber below takes a local query number and a
        /// file id instead.
        /// </summary>
        public override bool getSrcQueryAndFileIdForMultiFile(int q, out int OUTPUT, out int arg2) {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_getSrcQueryAndFileIdForMultiFile(swigCPtr, q, out OUTPUT, out arg2);
    return ret;
  }

        /// <summary>
        /// Takes a query number local to one file plus that file's id and returns the native int
        /// result unchanged.
        /// </summary>
        public override int getMultiFileQueryNumber(int localQuery, int fileId) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getMultiFileQueryNumber(swigCPtr, localQuery, fileId);
    return ret;
  }

        public override bool hasEnzyme() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_hasEnzyme(swigCPtr);
    return ret;
  }

        public override bool hasRT() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_hasRT(swigCPtr);
    return ret;
  }

        public override bool hasQuantitation() {
            bool ret = msparserPINVOKE.ms_mascotresfile_dat_hasQuantitation(swigCPtr);
    return ret;
  }

        /// <summary>
        /// Each call wraps a new native query object with ownership true, so every returned
        /// ms_inputquery deletes its own native object when disposed.
        /// </summary>
        public override ms_inputquery getInputQuery(int queryNum) {
            ms_inputquery ret = new ms_inputquery(msparserPINVOKE.ms_mascotresfile_dat_getInputQuery(swigCPtr, queryNum), true);
            return ret;
  }

        /// <summary>
        /// Both vectors go to native code by their native pointers. The following check rethrows
        /// any exception the native side recorded during the call. The methods from here through
        /// getLibraryMods are the only ones in this class that make this check.
        /// </summary>
        public override void getHeaderKeyValues(VectorString OUTPUT, VectorString arg1) {
            msparserPINVOKE.ms_mascotresfile_dat_getHeaderKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

        public override void getSearchParametersKeyValues(VectorString OUTPUT, VectorString arg1) {
            msparserPINVOKE.ms_mascotresfile_dat_getSearchParametersKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), VectorString.getCPtr(arg1));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

        /// <summary>
        /// Same pattern as getHeaderKeyValues, but the second vector holds doubles rather than
        /// strings.
        /// </summary>
        public override void getMassesKeyValues(VectorString OUTPUT, vectord arg1) {
            msparserPINVOKE.ms_mascotresfile_dat_getMassesKeyValues(swigCPtr, VectorString.getCPtr(OUTPUT), vectord.getCPtr(arg1));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

        /// <summary>
        /// ret is read first and then the pending-exception check runs; if an exception is pending,
        /// it is thrown and ret is discarded.
        /// </summary>
        public override string getHeaderValue(string key) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getHeaderValue(swigCPtr, key);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
  }

        public override string getSearchParameter(string key) {
            string ret = msparserPINVOKE.ms_mascotresfile_dat_getSearchParameter(swigCPtr, key);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
  }

        /// <summary>
        /// A native error surfaces here as the exception retrieved from SWIGPendingException rather
        /// than as a returned double.
        /// </summary>
        public override double getMassValue(string key) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getMassValue(swigCPtr, key);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
  }

        /// <summary>
        /// Both vectors are handed to native code and the int result is returned only if no native
        /// exception is pending.
        /// </summary>
        public override int getLibraryMods(VectorString modNames, vectord modDeltas) {
            int ret = msparserPINVOKE.ms_mascotresfile_dat_getLibraryMods(swigCPtr, VectorString.getCPtr(modNames), vectord.getCPtr(modDeltas));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
  }

        /// <summary>
        /// The 64-bit result comes back wrapped in a pointer type created with ownership true. The
        /// pepType enum is sent as an int.
        /// </summary>
        public override SWIGTYPE_p_int64_t getQmatch(int query, ms_peptide.PSM_TYPE pepType) {
            SWIGTYPE_p_int64_t ret = new SWIGTYPE_p_int64_t(msparserPINVOKE.ms_mascotresfile_dat_getQmatch(swigCPtr, query, (int)pepType), true);
            return ret;
  }

        /// <summary>
        /// pepType is cast to int for the native call and the double is returned unchanged.
        /// </summary>
        public override double getQplughole(int query, ms_peptide.PSM_TYPE pepType) {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getQplughole(swigCPtr, query, (int)pepType);
    return ret;
  }

        /// <summary>
        /// Takes no query or type argument; the value comes straight from the native object.
        /// </summary>
        public override double getFirstPassThreshold() {
            double ret = msparserPINVOKE.ms_mascotresfile_dat_getFirstPassThreshold(swigCPtr);
    return ret;
  }
}
}

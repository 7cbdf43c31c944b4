/*
 * Exposes a native search-results object to C# through a disposable handle class, plus the enums
 * that its calls take and return. Each public method passes the held native pointer and its
 * converted arguments to a matching entry point on msparserPINVOKE, then returns the result or
 * wraps a returned pointer in a managed object. Enum arguments are cast to int before the call,
 * and int results are cast back to enums. Some calls then check SWIGPendingException and rethrow
 * any exception the native layer recorded. The ownership flag set at construction decides whether
 * Dispose or the finalizer deletes the native object.
 */
namespace quasanix.msparser {
    using System;
    /// <summary>
    /// Owns or borrows one native results object. Every query method reads swigCPtr, so once
    /// Dispose has run they all pass a zero handle to the native layer.
    /// </summary>
    public class ms_mascotresults : IDisposable {
        /// <summary>
        /// The HandleRef pairs the raw pointer with this wrapper, so the wrapper stays reachable
        /// for the whole of each P/Invoke call and the finalizer cannot delete the native object
        /// while a call is still running. After Dispose it holds IntPtr.Zero with a null wrapper.
        /// </summary>
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        /// <summary>
        /// This is true only when this wrapper must delete the native object. It is cleared before
        /// deletion in Dispose, and it is cleared by swigRelease when ownership passes elsewhere,
        /// so the native object is deleted at most once through this wrapper.
        /// </summary>
        protected bool swigCMemOwn;
        /// <summary>
        /// These four values are read from native getters once, during type initialization, so C#
        /// does not know them at compile time. Being static readonly rather than const, they cannot
        /// be used as case labels or as default parameter values.
        /// </summary>
        public static readonly int DECOY_STATS_TD_LEVELS = msparserPINVOKE.ms_mascotresults_DECOY_STATS_TD_LEVELS_get();

        /// <summary>
        /// This value is read from the native side the same way as DECOY_STATS_TD_LEVELS, and is
        /// fixed for the life of the process.
        /// </summary>
        public static readonly int DECOY_STATS_COUNT_TYPE_LEVELS = msparserPINVOKE.ms_mascotresults_DECOY_STATS_COUNT_TYPE_LEVELS_get();

        /// <summary>
        /// This is another native-supplied constant, fetched once when the class is first used.
        /// </summary>
        public static readonly int DECOY_STATS_THR_TYPE_LEVELS = msparserPINVOKE.ms_mascotresults_DECOY_STATS_THR_TYPE_LEVELS_get();

        /// <summary>
        /// This is the last of the native-supplied level counts, read through its own getter at
        /// type initialization.
        /// </summary>
        public static readonly int DECOY_STATS_DB_TYPE_LEVELS = msparserPINVOKE.ms_mascotresults_DECOY_STATS_DB_TYPE_LEVELS_get();

        /// <summary>
        /// This constructor is internal, so only code in this assembly turns raw pointers into
        /// wrappers. Pass cMemoryOwn true only when this wrapper should delete the native object on
        /// Dispose or finalization.
        /// </summary>
        internal ms_mascotresults(IntPtr cPtr, bool cMemoryOwn)
        {
            // Ownership is recorded before the handle, so the object is complete by the time any
            // other code can see it.
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        /// <summary>
        /// Maps a null wrapper to a zero handle, so passing null where a results object is expected
        /// sends a null pointer to native code instead of throwing NullReferenceException in C#.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_mascotresults obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
        }

        /// <summary>
        /// Hands the native object to a new owner. It returns the live handle and leaves this
        /// wrapper empty, and the native object is not deleted.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_mascotresults obj) {
            if (obj != null) {
                // A wrapper that only borrows the native object cannot give away ownership, so it
                // throws ApplicationException instead of returning a pointer that two owners would
                // later delete.
                if (!obj.swigCMemOwn)
                    throw new ApplicationException("Cannot release ownership as memory is not owned");
                // The handle is copied first, because the Dispose call below overwrites swigCPtr
                // with a zero handle.
                System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
                // Clearing the flag before Dispose makes Dispose skip delete_ms_mascotresults and
                // only zero the handle, so the native object survives for whoever receives ptr.
                obj.swigCMemOwn = false;
                obj.Dispose();
                return ptr;
            } else {
                // A null argument gives the same zero handle that getCPtr returns for null, and
                // nothing is released.
                return new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
            }
        }

        /// <summary>
        /// The finalizer runs only if Dispose was never called, because Dispose suppresses
        /// finalization. It deletes an owned native object on the finalizer thread.
        /// </summary>
        ~ms_mascotresults() {
            Dispose(false);
        }

        /// <summary>
        /// Deterministic release. Calling it more than once is harmless, because the second call
        /// finds a zero handle.
        /// </summary>
        public void Dispose() {
            Dispose(true);
            // Finalization is suppressed after the handle is cleared, so the GC does no second
            // pass over an already released object.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The disposing argument is not read, so explicit disposal and finalization take the same
        /// path. The lock stops two concurrent Dispose calls on one instance from both reaching the
        /// delete.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            lock(this) {
                // A zero handle means the wrapper is already released or never held an object, so
                // nothing happens.
                if(swigCPtr.Handle != IntPtr.Zero) {
                    if (swigCMemOwn) {
                        // Ownership is cleared before the native delete runs, so if
                        // delete_ms_mascotresults throws, a later Dispose will not try to delete
                        // again.
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_mascotresults(swigCPtr);
                    }
                    // The handle is zeroed whether or not the object was owned, so a borrowing
                    // wrapper also stops using the pointer after Dispose.
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, IntPtr.Zero);
                }
            }
        }

        /// <summary>
        /// Returns a non-owning wrapper, so disposing it never deletes the native results file
        /// object. Unlike getHit there is no zero check, so the wrapper is non-null even if the
        /// native pointer is zero.
        /// </summary>
        public ms_mascotresfilebase getResfile() {
            ms_mascotresfilebase ret = new ms_mascotresfilebase(msparserPINVOKE.ms_mascotresults_getResfile(swigCPtr), false);
            return ret;
        }

        /// <summary>
        /// Returns the native success flag unchanged. It is virtual, so derived result classes can
        /// replace it.
        /// </summary>
        public virtual bool createSummary() {
            bool ret = msparserPINVOKE.ms_mascotresults_createSummary(swigCPtr);
            return ret;
        }

        /// <summary>
        /// The seven out parameters are filled by the native call through P/Invoke marshalling, and
        /// the bool result comes back separately. The parameter names OUTPUT and arg1 to arg6 carry
        /// no further meaning in this wrapper.
        /// </summary>
        public bool getCreateSummaryProgress(out int OUTPUT, out uint arg1, out int arg2, out string arg3, out int arg4, out int arg5, out string arg6) {
            bool ret = msparserPINVOKE.ms_mascotresults_getCreateSummaryProgress(swigCPtr, out OUTPUT, out arg1, out arg2, out arg3, out arg4, out arg5, out arg6);
            // The native side records an exception during the call instead of unwinding through
            // P/Invoke. Here it is rethrown in managed code, and the already-received ret is then
            // discarded.
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// This overload passes an explicit value to the __SWIG_0 entry point.
        /// </summary>
        public void cancelCreateSummary(bool newValue) {
            msparserPINVOKE.ms_mascotresults_cancelCreateSummary__SWIG_0(swigCPtr, newValue);
        }

        /// <summary>
        /// This overload calls a separate entry point, __SWIG_1, with no value. Any default is
        /// applied on the native side, not in C#.
        /// </summary>
        public void cancelCreateSummary() {
            msparserPINVOKE.ms_mascotresults_cancelCreateSummary__SWIG_1(swigCPtr);
        }

        /// <summary>
        /// A zero native pointer becomes null. Otherwise the returned ms_protein borrows the native
        /// object (ownership false), so disposing it does not delete the protein.
        /// </summary>
        public virtual ms_protein getHit(int hit, int memberNumber) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getHit__SWIG_0(swigCPtr, hit, memberNumber);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Uses the one-argument native entry point. It returns null for a zero pointer, the same
        /// as the two-argument overload.
        /// </summary>
        public virtual ms_protein getHit(int hit) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getHit__SWIG_1(swigCPtr, hit);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Only passes the hit number to native code. C# ms_protein wrappers obtained earlier for
        /// that hit are not touched or invalidated here.
        /// </summary>
        public virtual void freeHit(int hit) {
            msparserPINVOKE.ms_mascotresults_freeHit(swigCPtr, hit);
        }

        /// <summary>
        /// Returns the native count as is. No wrapper-side clamping or caching is done.
        /// </summary>
        public virtual int getNumberOfHits() {
            int ret = msparserPINVOKE.ms_mascotresults_getNumberOfHits(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Returns the native count directly, like getNumberOfHits.
        /// </summary>
        public virtual int getNumberOfFamilyMembers() {
            int ret = msparserPINVOKE.ms_mascotresults_getNumberOfFamilyMembers(swigCPtr);
            return ret;
        }

        /// <summary>
        /// The accession string is marshalled by P/Invoke, and the description string comes back as
        /// a managed string, so the caller owns no native memory.
        /// </summary>
        public string getProteinDescription(string accession, int dbIdx) {
            string ret = msparserPINVOKE.ms_mascotresults_getProteinDescription__SWIG_0(swigCPtr, accession, dbIdx);
            return ret;
        }

        /// <summary>
        /// Omits dbIdx and calls the separate __SWIG_1 entry point. The native code decides which
        /// database is used.
        /// </summary>
        public string getProteinDescription(string accession) {
            string ret = msparserPINVOKE.ms_mascotresults_getProteinDescription__SWIG_1(swigCPtr, accession);
            return ret;
        }

        /// <summary>
        /// The mass comes back as a double from the native call. There is no error channel in this
        /// wrapper apart from the value itself.
        /// </summary>
        public double getProteinMass(string accession, int dbIdx) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinMass__SWIG_0(swigCPtr, accession, dbIdx);
            return ret;
        }

        /// <summary>
        /// The accession-only form of getProteinMass, on its own native entry point.
        /// </summary>
        public double getProteinMass(string accession) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinMass__SWIG_1(swigCPtr, accession);
            return ret;
        }

        /// <summary>
        /// Three getProteinEmPAI overloads each go to a distinct native entry point, __SWIG_0 to
        /// __SWIG_2, dropping trailing arguments one at a time. The C# side supplies no defaults.
        /// </summary>
        public virtual double getProteinEmPAI(string accession, int dbIdx, int length) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinEmPAI__SWIG_0(swigCPtr, accession, dbIdx, length);
            return ret;
        }

        /// <summary>
        /// Omits length and forwards accession and dbIdx to __SWIG_1.
        /// </summary>
        public virtual double getProteinEmPAI(string accession, int dbIdx) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinEmPAI__SWIG_1(swigCPtr, accession, dbIdx);
            return ret;
        }

        /// <summary>
        /// Accession only, forwarded to __SWIG_2.
        /// </summary>
        public virtual double getProteinEmPAI(string accession) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinEmPAI__SWIG_2(swigCPtr, accession);
            return ret;
        }

        /// <summary>
        /// A separate native query from anyEmPAI below. It is not virtual, so derived classes
        /// cannot replace it.
        /// </summary>
        public bool isEmPAIallowed() {
            bool ret = msparserPINVOKE.ms_mascotresults_isEmPAIallowed(swigCPtr);
            return ret;
        }

        /// <summary>
        /// This is virtual, unlike isEmPAIallowed, and is answered by its own native entry point.
        /// </summary>
        public virtual bool anyEmPAI() {
            bool ret = msparserPINVOKE.ms_mascotresults_anyEmPAI(swigCPtr);
            return ret;
        }

        /// <summary>
        /// The sequence string is marshalled in and a double comes back. No result-object state is
        /// read in C#.
        /// </summary>
        public double getSequenceMass(string seq) {
            double ret = msparserPINVOKE.ms_mascotresults_getSequenceMass(swigCPtr, seq);
            return ret;
        }

        /// <summary>
        /// Results are written into the caller's gpt_ids and gpt_accessions through their native
        /// handles, so both vectors must exist before the call. A null vector becomes a zero
        /// pointer through getCPtr.
        /// </summary>
        public void getProteinTaxonomyIDs(string accession, int dbIdx, vectori gpt_ids, VectorString gpt_accessions) {
            msparserPINVOKE.ms_mascotresults_getProteinTaxonomyIDs(swigCPtr, accession, dbIdx, vectori.getCPtr(gpt_ids), VectorString.getCPtr(gpt_accessions));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }

        /// <summary>
        /// Returns null for a zero pointer, otherwise a borrowing wrapper that does not delete the
        /// protein on Dispose.
        /// </summary>
        public virtual ms_protein getProtein(string accession, int dbIdx) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getProtein__SWIG_0(swigCPtr, accession, dbIdx);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Looks up by accession alone through __SWIG_1. It has the same null and borrowing rules
        /// as the two-argument overload.
        /// </summary>
        public virtual ms_protein getProtein(string accession) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getProtein__SWIG_1(swigCPtr, accession);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Follows the same wrapping pattern as getProtein: null on a zero pointer, ownership false
        /// otherwise.
        /// </summary>
        public virtual ms_protein getComponentProtein(string accession, int dbIdx) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getComponentProtein__SWIG_0(swigCPtr, accession, dbIdx);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// The accession-only form of getComponentProtein.
        /// </summary>
        public virtual ms_protein getComponentProtein(string accession) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getComponentProtein__SWIG_1(swigCPtr, accession);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// The only end or no-match signal visible in C# is a null return, which comes from a zero
        /// native pointer. Non-null results are borrowed wrappers.
        /// </summary>
        public virtual ms_protein getNextSimilarProtein(int masterHit, int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextSimilarProtein(swigCPtr, masterHit, id);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Identifies the master by accession and database index instead of by hit number. Results
        /// are wrapped the same way as getNextSimilarProtein.
        /// </summary>
        public virtual ms_protein getNextSimilarProteinOf(string masterAccession, int masterDB, int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextSimilarProteinOf(swigCPtr, masterAccession, masterDB, id);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Returns null on a zero pointer and a non-owning ms_protein otherwise.
        /// </summary>
        public virtual ms_protein getNextFamilyProtein(int masterHit, int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextFamilyProtein(swigCPtr, masterHit, id);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// The searchWholeFamily flag is passed through unchanged to __SWIG_0.
        /// </summary>
        public virtual ms_protein getNextSubsetProtein(int masterHit, int id, bool searchWholeFamily) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextSubsetProtein__SWIG_0(swigCPtr, masterHit, id, searchWholeFamily);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Omits searchWholeFamily and calls __SWIG_1, so any default lives in native code.
        /// </summary>
        public virtual ms_protein getNextSubsetProtein(int masterHit, int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextSubsetProtein__SWIG_1(swigCPtr, masterHit, id);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// The accession-based counterpart of getNextSubsetProtein, with the same null-on-zero
        /// wrapping.
        /// </summary>
        public virtual ms_protein getNextSubsetProteinOf(string masterAccession, int masterDB, int id) {
            IntPtr cPtr = msparserPINVOKE.ms_mascotresults_getNextSubsetProteinOf(swigCPtr, masterAccession, masterDB, id);
            ms_protein ret = (cPtr == IntPtr.Zero) ? null : new ms_protein(cPtr, false);
            return ret;
        }

        /// <summary>
        /// Unlike the protein getters, the returned peptide wrapper owns its native object (true),
        /// so disposing it deletes it. There is no zero check, so the result is never null.
        /// </summary>
        public virtual ms_peptide getPeptide(int q, int p) {
            ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_mascotresults_getPeptide(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// SWIGTYPE_p_p_quasanix__ms_peptide is an opaque wrapper around a pointer-to-pointer. The
        /// native call writes through it, and the pending-exception check runs before the bool is
        /// returned.
        /// </summary>
        public virtual bool getPeptide_1(int q, int p, SWIGTYPE_p_p_quasanix__ms_peptide pep) {
            bool ret = msparserPINVOKE.ms_mascotresults_getPeptide_1(swigCPtr, q, p, SWIGTYPE_p_p_quasanix__ms_peptide.getCPtr(pep));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// The decoy flag selects which score the native code reads. The wrapper forwards q, p and
        /// decoy unchanged.
        /// </summary>
        public virtual double getIonsScore(int q, int p, bool decoy) {
            double ret = msparserPINVOKE.ms_mascotresults_getIonsScore(swigCPtr, q, p, decoy);
            return ret;
        }

        /// <summary>
        /// The rules value is cast to int. Its members are bit values (1, 2, 4), so combinations
        /// such as UPR_DEFAULT (6) pass as a single int.
        /// </summary>
        public virtual bool isPeptideUnique(int q, int p, UNIQUE_PEP_RULES rules) {
            bool ret = msparserPINVOKE.ms_mascotresults_isPeptideUnique__SWIG_0(swigCPtr, q, p, (int)rules);
            return ret;
        }

        /// <summary>
        /// Without rules this calls __SWIG_1, and native code applies its own default.
        /// </summary>
        public virtual bool isPeptideUnique(int q, int p) {
            bool ret = msparserPINVOKE.ms_mascotresults_isPeptideUnique__SWIG_1(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Uses the __SWIG_0 entry point with the query number only.
        /// </summary>
        public virtual int getQmatch(int query) {
            int ret = msparserPINVOKE.ms_mascotresults_getQmatch__SWIG_0(swigCPtr, query);
            return ret;
        }

        /// <summary>
        /// The section enum is cast to int, so any ms_mascotresfile_dat.section value, including
        /// one not named in that enum, reaches native code unchecked.
        /// </summary>
        public virtual int getQmatch(int query, ms_mascotresfile_dat.section sec) {
            int ret = msparserPINVOKE.ms_mascotresults_getQmatch__SWIG_1(swigCPtr, query, (int)sec);
            return ret;
        }

        /// <summary>
        /// The identity threshold comes back as an int here, while getPeptideThreshold returns a
        /// double. dbType is passed as its int code.
        /// </summary>
        public virtual int getPeptideIdentityThreshold(int query, double OneInXprobRnd, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getPeptideIdentityThreshold__SWIG_0(swigCPtr, query, OneInXprobRnd, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Omits dbType and calls __SWIG_1.
        /// </summary>
        public virtual int getPeptideIdentityThreshold(int query, double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getPeptideIdentityThreshold__SWIG_1(swigCPtr, query, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// The average counterpart of getPeptideIdentityThreshold, with the same int return and
        /// dbType cast.
        /// </summary>
        public virtual int getAvePeptideIdentityThreshold(double OneInXprobRnd, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getAvePeptideIdentityThreshold__SWIG_0(swigCPtr, OneInXprobRnd, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Drops dbType and calls its own native entry point.
        /// </summary>
        public virtual int getAvePeptideIdentityThreshold(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getAvePeptideIdentityThreshold__SWIG_1(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// The maximum-threshold variant. dbType is again sent as an int.
        /// </summary>
        public virtual int getMaxPeptideIdentityThreshold(double OneInXprobRnd, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getMaxPeptideIdentityThreshold__SWIG_0(swigCPtr, OneInXprobRnd, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Uses the OneInXprobRnd-only entry point, __SWIG_1.
        /// </summary>
        public virtual int getMaxPeptideIdentityThreshold(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getMaxPeptideIdentityThreshold__SWIG_1(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// Non-virtual, and returns a double. thresholdType is cast to int, so TT_HOMOLOGY,
        /// TT_IDENTITY and TT_PEPSUM_DEFAULT are sent as 0, 1 and 2.
        /// </summary>
        public double getPeptideThreshold(int query, double OneInXprobRnd, int rank, THRESHOLD_TYPE thresholdType) {
            double ret = msparserPINVOKE.ms_mascotresults_getPeptideThreshold__SWIG_0(swigCPtr, query, OneInXprobRnd, rank, (int)thresholdType);
            return ret;
        }

        /// <summary>
        /// Omits thresholdType, and native code picks it.
        /// </summary>
        public double getPeptideThreshold(int query, double OneInXprobRnd, int rank) {
            double ret = msparserPINVOKE.ms_mascotresults_getPeptideThreshold__SWIG_1(swigCPtr, query, OneInXprobRnd, rank);
            return ret;
        }

        /// <summary>
        /// Omits both rank and thresholdType, which maps to __SWIG_2.
        /// </summary>
        public double getPeptideThreshold(int query, double OneInXprobRnd) {
            double ret = msparserPINVOKE.ms_mascotresults_getPeptideThreshold__SWIG_2(swigCPtr, query, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// Returns the native integer cutoff for the given OneInXprobRnd.
        /// </summary>
        public virtual int getProteinScoreCutoff(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getProteinScoreCutoff(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// A separate native entry point from getProteinScoreCutoff, with the same signature shape.
        /// </summary>
        public virtual int getProteinThreshold(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getProteinThreshold(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// The rank-aware homology threshold, returned as an int.
        /// </summary>
        public virtual int getHomologyThreshold(int query, double OneInXprobRnd, int rank) {
            int ret = msparserPINVOKE.ms_mascotresults_getHomologyThreshold__SWIG_0(swigCPtr, query, OneInXprobRnd, rank);
            return ret;
        }

        /// <summary>
        /// The rank-free form, which calls __SWIG_1.
        /// </summary>
        public virtual int getHomologyThreshold(int query, double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getHomologyThreshold__SWIG_1(swigCPtr, query, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// dbType is cast to int before the call to __SWIG_0.
        /// </summary>
        public virtual int getHomologyThresholdForHistogram(double OneInXprobRnd, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getHomologyThresholdForHistogram__SWIG_0(swigCPtr, OneInXprobRnd, (int)dbType);
            return ret;
        }

        public virtual int getHomologyThresholdForHistogram(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getHomologyThresholdForHistogram__SWIG_1(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// Takes a double score and returns an int from native code. No conversion happens in C#.
        /// </summary>
        public virtual int getProbFromScore(double score) {
            int ret = msparserPINVOKE.ms_mascotresults_getProbFromScore(swigCPtr, score);
            return ret;
        }

        /// <summary>
        /// The rank-aware expectation value, through __SWIG_0.
        /// </summary>
        public virtual double getPeptideExpectationValue(double score, int query, int rank) {
            double ret = msparserPINVOKE.ms_mascotresults_getPeptideExpectationValue__SWIG_0(swigCPtr, score, query, rank);
            return ret;
        }

        /// <summary>
        /// Omits rank and calls __SWIG_1.
        /// </summary>
        public virtual double getPeptideExpectationValue(double score, int query) {
            double ret = msparserPINVOKE.ms_mascotresults_getPeptideExpectationValue__SWIG_1(swigCPtr, score, query);
            return ret;
        }

        /// <summary>
        /// Returns the native double for the score and query given.
        /// </summary>
        public virtual double getProbOfPepBeingRandomMatch(double score, int query) {
            double ret = msparserPINVOKE.ms_mascotresults_getProbOfPepBeingRandomMatch(swigCPtr, score, query);
            return ret;
        }

        /// <summary>
        /// Returns the protein-level expectation value computed natively from a single score.
        /// </summary>
        public virtual double getProteinExpectationValue(double score) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinExpectationValue(swigCPtr, score);
            return ret;
        }

        public virtual double getProbOfProteinBeingRandomMatch(double score) {
            double ret = msparserPINVOKE.ms_mascotresults_getProbOfProteinBeingRandomMatch(swigCPtr, score);
            return ret;
        }

        /// <summary>
        /// The quotes flag is forwarded to native code, and the whole list comes back as one
        /// managed string.
        /// </summary>
        public virtual string getProteinsWithThisPepMatch(int q, int p, bool quotes) {
            string ret = msparserPINVOKE.ms_mascotresults_getProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, quotes);
            return ret;
        }

        /// <summary>
        /// Omits quotes, and native code applies any default.
        /// </summary>
        public virtual string getProteinsWithThisPepMatch(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The returned VectorString owns its native copy (true), so the caller should dispose it.
        /// The seven caller-supplied vectors are filled in place through their handles. The pending
        /// check runs after the wrapper is built, so on an exception that wrapper is left to the
        /// finalizer.
        /// </summary>
        public virtual VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db) {
            VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresults_getAllProteinsWithThisPepMatch__SWIG_0(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Same as the nine-argument overload plus psmComponent, and it calls __SWIG_1.
        /// </summary>
        public virtual VectorString getAllProteinsWithThisPepMatch(int q, int p, vectori start, vectori end, VectorString pre, VectorString post, vectori frame, vectori multiplicity, vectori db, vectori psmComponent) {
            VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresults_getAllProteinsWithThisPepMatch__SWIG_1(swigCPtr, q, p, vectori.getCPtr(start), vectori.getCPtr(end), VectorString.getCPtr(pre), VectorString.getCPtr(post), vectori.getCPtr(frame), vectori.getCPtr(multiplicity), vectori.getCPtr(db), vectori.getCPtr(psmComponent)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// The count comes back as an int, and db, acc and dupe_status are filled in place.
        /// Elements of dupe_status can be tested against the dupeStatus bit values below.
        /// </summary>
        public virtual int getAllFamilyMembersWithThisPepMatch(int hit, int q, int p, vectori db, VectorString acc, vectori dupe_status) {
            int ret = msparserPINVOKE.ms_mascotresults_getAllFamilyMembersWithThisPepMatch(swigCPtr, hit, q, p, vectori.getCPtr(db), VectorString.getCPtr(acc), vectori.getCPtr(dupe_status));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Like the other per-peptide string getters, it takes a query number and a rank and
        /// returns a managed copy.
        /// </summary>
        public virtual string getErrTolModString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Takes the same q and p as getErrTolModString, on its own native entry point.
        /// </summary>
        public virtual string getLibraryModString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getLibraryModString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// One of four parallel error-tolerant string getters: Master, Slave, Pep and ReqPep.
        /// </summary>
        public virtual string getErrTolModMasterString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModMasterString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Same shape as getErrTolModMasterString.
        /// </summary>
        public virtual string getErrTolModSlaveString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModSlaveString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Same shape as the Master and Slave getters.
        /// </summary>
        public virtual string getErrTolModPepString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModPepString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The last of the four parallel error-tolerant string getters.
        /// </summary>
        public virtual string getErrTolModReqPepString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModReqPepString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// SWIGTYPE_p_std__string is an opaque pointer to a native string. Only its address is
        /// passed, so C# cannot read what native code puts there through this wrapper.
        /// </summary>
        public virtual string getErrTolModName(int q, int p, SWIGTYPE_p_std__string modString) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModName__SWIG_0(swigCPtr, q, p, SWIGTYPE_p_std__string.getCPtr(modString));
            return ret;
        }

        /// <summary>
        /// Omits modString and calls __SWIG_1.
        /// </summary>
        public virtual string getErrTolModName(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModName__SWIG_1(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Both string arguments are opaque native-string pointers passed by address. The double
        /// delta is the return value.
        /// </summary>
        public virtual double getErrTolModDelta(int q, int p, SWIGTYPE_p_std__string modString, SWIGTYPE_p_std__string deltaAsString) {
            double ret = msparserPINVOKE.ms_mascotresults_getErrTolModDelta__SWIG_0(swigCPtr, q, p, SWIGTYPE_p_std__string.getCPtr(modString), SWIGTYPE_p_std__string.getCPtr(deltaAsString));
            return ret;
        }

        /// <summary>
        /// Omits deltaAsString.
        /// </summary>
        public virtual double getErrTolModDelta(int q, int p, SWIGTYPE_p_std__string modString) {
            double ret = msparserPINVOKE.ms_mascotresults_getErrTolModDelta__SWIG_1(swigCPtr, q, p, SWIGTYPE_p_std__string.getCPtr(modString));
            return ret;
        }

        /// <summary>
        /// Takes only q and p, and maps to __SWIG_2.
        /// </summary>
        public virtual double getErrTolModDelta(int q, int p) {
            double ret = msparserPINVOKE.ms_mascotresults_getErrTolModDelta__SWIG_2(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Returns a single double, whereas the Master, Slave, Pep and ReqPep variants below return
        /// owned vectors.
        /// </summary>
        public virtual double getErrTolModNeutralLoss(int q, int p) {
            double ret = msparserPINVOKE.ms_mascotresults_getErrTolModNeutralLoss(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The returned vectord owns its native copy, so the caller disposes it.
        /// </summary>
        public virtual vectord getErrTolModMasterNeutralLoss(int q, int p) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getErrTolModMasterNeutralLoss(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// Returns an owned vectord, like getErrTolModMasterNeutralLoss.
        /// </summary>
        public virtual vectord getErrTolModSlaveNeutralLoss(int q, int p) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getErrTolModSlaveNeutralLoss(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// Returns an owned vectord, like the Master and Slave variants.
        /// </summary>
        public virtual vectord getErrTolModPepNeutralLoss(int q, int p) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getErrTolModPepNeutralLoss(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// Returns an owned vectord, like the other three neutral-loss getters.
        /// </summary>
        public virtual vectord getErrTolModReqPepNeutralLoss(int q, int p) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getErrTolModReqPepNeutralLoss(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// Returns a managed string copy and holds no native reference afterwards.
        /// </summary>
        public virtual string getErrTolOriginalNaSeq(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolOriginalNaSeq(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The counterpart of getErrTolOriginalNaSeq, on a separate native entry point.
        /// </summary>
        public virtual string getErrTolModifiedNaSeq(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getErrTolModifiedNaSeq(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Four overloads drop listMods, numLibraryMods and numETMods in turn and map to __SWIG_0
        /// to __SWIG_3. The SWIGTYPE_p_int and set arguments are opaque native pointers, and
        /// psmComponent is cast to int.
        /// </summary>
        public string getVarModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent, SWIGTYPE_p_int numETMods, SWIGTYPE_p_int numLibraryMods, SWIGTYPE_p_std__setT_std__string_t listMods) {
            string ret = msparserPINVOKE.ms_mascotresults_getVarModsForQP__SWIG_0(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent, SWIGTYPE_p_int.getCPtr(numETMods), SWIGTYPE_p_int.getCPtr(numLibraryMods), SWIGTYPE_p_std__setT_std__string_t.getCPtr(listMods));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Drops listMods and calls __SWIG_1.
        /// </summary>
        public string getVarModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent, SWIGTYPE_p_int numETMods, SWIGTYPE_p_int numLibraryMods) {
            string ret = msparserPINVOKE.ms_mascotresults_getVarModsForQP__SWIG_1(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent, SWIGTYPE_p_int.getCPtr(numETMods), SWIGTYPE_p_int.getCPtr(numLibraryMods));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Drops numLibraryMods as well.
        /// </summary>
        public string getVarModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent, SWIGTYPE_p_int numETMods) {
            string ret = msparserPINVOKE.ms_mascotresults_getVarModsForQP__SWIG_2(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent, SWIGTYPE_p_int.getCPtr(numETMods));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Keeps only the required arguments, which maps to __SWIG_3.
        /// </summary>
        public string getVarModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent) {
            string ret = msparserPINVOKE.ms_mascotresults_getVarModsForQP__SWIG_3(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// listMods is an opaque pointer to a native set of strings. It is passed by address, and
        /// the pending check follows.
        /// </summary>
        public string getLocalModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent, SWIGTYPE_p_std__setT_std__string_t listMods) {
            string ret = msparserPINVOKE.ms_mascotresults_getLocalModsForQP__SWIG_0(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent, SWIGTYPE_p_std__setT_std__string_t.getCPtr(listMods));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Omits listMods and calls __SWIG_1.
        /// </summary>
        public string getLocalModsForQP(int q, int p, ms_peptide pep, ms_peptide.PSM psmComponent) {
            string ret = msparserPINVOKE.ms_mascotresults_getLocalModsForQP__SWIG_1(swigCPtr, q, p, ms_peptide.getCPtr(pep), (int)psmComponent);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// There is no psmComponent here, unlike the var-mod and local-mod forms.
        /// </summary>
        public string getLibraryModsForQP(int q, int p, ms_peptide pep, SWIGTYPE_p_std__setT_std__string_t listMods) {
            string ret = msparserPINVOKE.ms_mascotresults_getLibraryModsForQP__SWIG_0(swigCPtr, q, p, ms_peptide.getCPtr(pep), SWIGTYPE_p_std__setT_std__string_t.getCPtr(listMods));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Omits listMods.
        /// </summary>
        public string getLibraryModsForQP(int q, int p, ms_peptide pep) {
            string ret = msparserPINVOKE.ms_mascotresults_getLibraryModsForQP__SWIG_1(swigCPtr, q, p, ms_peptide.getCPtr(pep));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// psmComponent is cast to int. numDecimalPlaces is forwarded as given, with no range check
        /// in C#.
        /// </summary>
        public virtual string getReadableVarMods(int q, int p, int numDecimalPlaces, ms_peptide.PSM psmComponent) {
            string ret = msparserPINVOKE.ms_mascotresults_getReadableVarMods__SWIG_0(swigCPtr, q, p, numDecimalPlaces, (int)psmComponent);
            return ret;
        }

        /// <summary>
        /// Omits psmComponent and calls __SWIG_1.
        /// </summary>
        public virtual string getReadableVarMods(int q, int p, int numDecimalPlaces) {
            string ret = msparserPINVOKE.ms_mascotresults_getReadableVarMods__SWIG_1(swigCPtr, q, p, numDecimalPlaces);
            return ret;
        }

        /// <summary>
        /// Omits numDecimalPlaces too and calls __SWIG_2.
        /// </summary>
        public virtual string getReadableVarMods(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getReadableVarMods__SWIG_2(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Returns the native boolean directly.
        /// </summary>
        public virtual bool anyNumDiscoveredMods() {
            bool ret = msparserPINVOKE.ms_mascotresults_anyNumDiscoveredMods(swigCPtr);
            return ret;
        }

        /// <summary>
        /// The counts come back as an owned vectori, and positions and sites are filled in place.
        /// The pending check runs after the result wrapper is built.
        /// </summary>
        public virtual vectori getNumDiscoveredFixedMods(int num, VectorString positions, VectorString sites) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredFixedMods(swigCPtr, num, VectorString.getCPtr(positions), VectorString.getCPtr(sites)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Also fills deltas and names. It calls __SWIG_0.
        /// </summary>
        public virtual vectori getNumDiscoveredVariableMods(int num, VectorString positions, VectorString sites, vectord deltas, VectorString names) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredVariableMods__SWIG_0(swigCPtr, num, VectorString.getCPtr(positions), VectorString.getCPtr(sites), vectord.getCPtr(deltas), VectorString.getCPtr(names)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Omits deltas and names and calls __SWIG_1.
        /// </summary>
        public virtual vectori getNumDiscoveredVariableMods(int num, VectorString positions, VectorString sites) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredVariableMods__SWIG_1(swigCPtr, num, VectorString.getCPtr(positions), VectorString.getCPtr(sites)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// The returned VectorString owns its native copy.
        /// </summary>
        public virtual VectorString getDiscoveredLocalModNames() {
            VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresults_getDiscoveredLocalModNames(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// vecDeltaStrings is filled in place, and the numeric deltas come back as an owned
        /// vectord.
        /// </summary>
        public virtual vectord getDiscoveredLocalModDeltas(VectorString vecDeltaStrings) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getDiscoveredLocalModDeltas__SWIG_0(swigCPtr, VectorString.getCPtr(vecDeltaStrings)), true);
            return ret;
        }

        /// <summary>
        /// Omits the string output.
        /// </summary>
        public virtual vectord getDiscoveredLocalModDeltas() {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getDiscoveredLocalModDeltas__SWIG_1(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// The local mod is selected by name (string), unlike getNumDiscoveredFixedMods, which
        /// takes an int.
        /// </summary>
        public virtual vectori getNumDiscoveredLocalMods(string modName, VectorString positions, VectorString sites) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredLocalMods(swigCPtr, modName, VectorString.getCPtr(positions), VectorString.getCPtr(sites)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Follows the same pattern as getDiscoveredLocalModNames, returning an owned VectorString.
        /// </summary>
        public virtual VectorString getDiscoveredErrTolModNames() {
            VectorString ret = new VectorString(msparserPINVOKE.ms_mascotresults_getDiscoveredErrTolModNames(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// Mirrors getDiscoveredLocalModDeltas for error-tolerant mods.
        /// </summary>
        public virtual vectord getDiscoveredErrTolModDeltas(VectorString vecDeltaStrings) {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getDiscoveredErrTolModDeltas__SWIG_0(swigCPtr, VectorString.getCPtr(vecDeltaStrings)), true);
            return ret;
        }

        /// <summary>
        /// Omits the delta-string output.
        /// </summary>
        public virtual vectord getDiscoveredErrTolModDeltas() {
            vectord ret = new vectord(msparserPINVOKE.ms_mascotresults_getDiscoveredErrTolModDeltas__SWIG_1(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// Selected by name, with positions and sites filled in place.
        /// </summary>
        public virtual vectori getNumDiscoveredErrTolMods(string modName, VectorString positions, VectorString sites) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredErrTolMods(swigCPtr, modName, VectorString.getCPtr(positions), VectorString.getCPtr(sites)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Non-virtual, and selected by an int modId rather than by name.
        /// </summary>
        public vectori getNumDiscoveredLibraryMods(int modId, VectorString positions, VectorString sites) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredLibraryMods(swigCPtr, modId, VectorString.getCPtr(positions), VectorString.getCPtr(sites)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Seven caller vectors are filled in place, and an owned vectori comes back. The pending
        /// check follows construction of the result wrapper.
        /// </summary>
        public vectori getNumDiscoveredIntactLinks(vectori varModNum1, VectorString position1, VectorString site1, vectori varModNum2, VectorString position2, VectorString site2, vectori numLinkedPeptides) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getNumDiscoveredIntactLinks(swigCPtr, vectori.getCPtr(varModNum1), VectorString.getCPtr(position1), VectorString.getCPtr(site1), vectori.getCPtr(varModNum2), VectorString.getCPtr(position2), VectorString.getCPtr(site2), vectori.getCPtr(numLinkedPeptides)), true);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Returns a plain int count.
        /// </summary>
        public virtual int getNumDiscoveredNonSpecCleavage() {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDiscoveredNonSpecCleavage(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Takes q and p like the other per-peptide getters, and returns a managed string.
        /// </summary>
        public virtual string getTagString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getTagString(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// tagNumber selects one tag, and the native int comes back unchanged.
        /// </summary>
        public virtual int getTagStart(int q, int p, int tagNumber) {
            int ret = msparserPINVOKE.ms_mascotresults_getTagStart(swigCPtr, q, p, tagNumber);
            return ret;
        }

        /// <summary>
        /// Shares its argument list with getTagStart.
        /// </summary>
        public virtual int getTagEnd(int q, int p, int tagNumber) {
            int ret = msparserPINVOKE.ms_mascotresults_getTagEnd(swigCPtr, q, p, tagNumber);
            return ret;
        }

        /// <summary>
        /// Takes the same q, p and tagNumber as getTagStart and getTagEnd.
        /// </summary>
        public virtual int getTagSeries(int q, int p, int tagNumber) {
            int ret = msparserPINVOKE.ms_mascotresults_getTagSeries(swigCPtr, q, p, tagNumber);
            return ret;
        }

        /// <summary>
        /// Start of the delta range for q and p, as a native int.
        /// </summary>
        public virtual int getTagDeltaRangeStart(int q, int p) {
            int ret = msparserPINVOKE.ms_mascotresults_getTagDeltaRangeStart(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The counterpart of getTagDeltaRangeStart.
        /// </summary>
        public virtual int getTagDeltaRangeEnd(int q, int p) {
            int ret = msparserPINVOKE.ms_mascotresults_getTagDeltaRangeEnd(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// psmComponent is cast to int before the call.
        /// </summary>
        public virtual string getTerminalResiduesString(int q, int p, ms_peptide.PSM psmComponent) {
            string ret = msparserPINVOKE.ms_mascotresults_getTerminalResiduesString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
            return ret;
        }

        /// <summary>
        /// Omits psmComponent.
        /// </summary>
        public virtual string getTerminalResiduesString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getTerminalResiduesString__SWIG_1(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// psmComponent is cast to int, as in getTerminalResiduesString.
        /// </summary>
        public virtual string getComponentString(int q, int p, ms_peptide.PSM psmComponent) {
            string ret = msparserPINVOKE.ms_mascotresults_getComponentString__SWIG_0(swigCPtr, q, p, (int)psmComponent);
            return ret;
        }

        /// <summary>
        /// Omits psmComponent.
        /// </summary>
        public virtual string getComponentString(int q, int p) {
            string ret = msparserPINVOKE.ms_mascotresults_getComponentString__SWIG_1(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// Returns the native int unchanged.
        /// </summary>
        public virtual int getMaxRankValue() {
            int ret = msparserPINVOKE.ms_mascotresults_getMaxRankValue(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Both enums are cast to int, and the histogram returns as an owned vectori.
        /// </summary>
        public virtual vectori getIonsScoreHistogram(IONS_HISTOGRAM flags, DB_MATCH_TYPE dbType) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getIonsScoreHistogram__SWIG_0(swigCPtr, (int)flags, (int)dbType), true);
            return ret;
        }

        /// <summary>
        /// Omits dbType.
        /// </summary>
        public virtual vectori getIonsScoreHistogram(IONS_HISTOGRAM flags) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getIonsScoreHistogram__SWIG_1(swigCPtr, (int)flags), true);
            return ret;
        }

        /// <summary>
        /// Takes no arguments and maps to __SWIG_2.
        /// </summary>
        public virtual vectori getIonsScoreHistogram() {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getIonsScoreHistogram__SWIG_2(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// needMass and pMass are opaque pointers to native bool and double values, so C# cannot
        /// read what native code writes there without other accessors.
        /// </summary>
        public double getToleranceInDalton(SWIGTYPE_p_bool needMass, SWIGTYPE_p_double pMass) {
            double ret = msparserPINVOKE.ms_mascotresults_getToleranceInDalton__SWIG_0(swigCPtr, SWIGTYPE_p_bool.getCPtr(needMass), SWIGTYPE_p_double.getCPtr(pMass));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Omits pMass and calls __SWIG_1.
        /// </summary>
        public double getToleranceInDalton(SWIGTYPE_p_bool needMass) {
            double ret = msparserPINVOKE.ms_mascotresults_getToleranceInDalton__SWIG_1(swigCPtr, SWIGTYPE_p_bool.getCPtr(needMass));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// s is passed as 0, 1 or 2 for QUERY, SCORE and INTENSITY.
        /// </summary>
        public bool createUnassignedList(sortBy s) {
            bool ret = msparserPINVOKE.ms_mascotresults_createUnassignedList__SWIG_0(swigCPtr, (int)s);
            return ret;
        }

        /// <summary>
        /// Omits the sort order.
        /// </summary>
        public bool createUnassignedList() {
            bool ret = msparserPINVOKE.ms_mascotresults_createUnassignedList__SWIG_1(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Returns the native count.
        /// </summary>
        public int getNumberOfUnassigned() {
            int ret = msparserPINVOKE.ms_mascotresults_getNumberOfUnassigned(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Returns an owning wrapper that is never null, like getPeptide.
        /// </summary>
        public ms_peptide getUnassigned(int num) {
            ms_peptide ret = new ms_peptide(msparserPINVOKE.ms_mascotresults_getUnassigned(swigCPtr, num), true);
            return ret;
        }

        /// <summary>
        /// num is forwarded directly, and the wrapper does no range check.
        /// </summary>
        public bool getUnassignedIsBold(int num) {
            bool ret = msparserPINVOKE.ms_mascotresults_getUnassignedIsBold(swigCPtr, num);
            return ret;
        }

        /// <summary>
        /// Shares its num argument with getUnassignedIsBold.
        /// </summary>
        public bool getUnassignedShowCheckbox(int num) {
            bool ret = msparserPINVOKE.ms_mascotresults_getUnassignedShowCheckbox(swigCPtr, num);
            return ret;
        }

        /// <summary>
        /// The parameters object is owned by the returned wrapper (true), so disposing it deletes
        /// the native copy.
        /// </summary>
        public ms_mascotresults_params getResultsParameters() {
            ms_mascotresults_params ret = new ms_mascotresults_params(msparserPINVOKE.ms_mascotresults_getResultsParameters(swigCPtr), true);
            return ret;
        }

        /// <summary>
        /// Four overloads drop reserved2, reserved1 and tcm in turn, mapping to __SWIG_0 to
        /// __SWIG_3. left, right and distance are filled in place, and tcm is sent as its int code.
        /// </summary>
        public virtual bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, TREE_CLUSTER_METHOD tcm, SWIGTYPE_p_p_p_double reserved1, SWIGTYPE_p_unsigned_int reserved2) {
            bool ret = msparserPINVOKE.ms_mascotresults_getTreeClusterNodes__SWIG_0(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm, SWIGTYPE_p_p_p_double.getCPtr(reserved1), SWIGTYPE_p_unsigned_int.getCPtr(reserved2));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Drops reserved2.
        /// </summary>
        public virtual bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, TREE_CLUSTER_METHOD tcm, SWIGTYPE_p_p_p_double reserved1) {
            bool ret = msparserPINVOKE.ms_mascotresults_getTreeClusterNodes__SWIG_1(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm, SWIGTYPE_p_p_p_double.getCPtr(reserved1));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Drops both reserved pointers.
        /// </summary>
        public virtual bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance, TREE_CLUSTER_METHOD tcm) {
            bool ret = msparserPINVOKE.ms_mascotresults_getTreeClusterNodes__SWIG_2(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance), (int)tcm);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Also drops tcm, so native code picks the method.
        /// </summary>
        public virtual bool getTreeClusterNodes(int hit, vectori left, vectori right, vectord distance) {
            bool ret = msparserPINVOKE.ms_mascotresults_getTreeClusterNodes__SWIG_3(swigCPtr, hit, vectori.getCPtr(left), vectori.getCPtr(right), vectord.getCPtr(distance));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// item and compareFlags are cast to int, so ORed combinations of FIND_FLAGS or
        /// FIND_COMPARE_FLAGS travel as a single int. Matches are written into accessions and
        /// dbIndexes.
        /// </summary>
        public virtual int findProteins(int startHit, string str, int dbIdx, FIND_FLAGS item, FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
            int ret = msparserPINVOKE.ms_mascotresults_findProteins(swigCPtr, startHit, str, dbIdx, (int)item, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Has no FIND_FLAGS argument, since only the accession is searched.
        /// </summary>
        public virtual int findProteinsByAccession(int startHit, string str, int dbIdx, FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
            int ret = msparserPINVOKE.ms_mascotresults_findProteinsByAccession(swigCPtr, startHit, str, dbIdx, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Has no dbIdx, unlike findProteinsByAccession.
        /// </summary>
        public virtual int findProteinsByDescription(int startHit, string str, FIND_COMPARE_FLAGS compareFlags, VectorString accessions, vectori dbIndexes) {
            int ret = msparserPINVOKE.ms_mascotresults_findProteinsByDescription(swigCPtr, startHit, str, (int)compareFlags, VectorString.getCPtr(accessions), vectori.getCPtr(dbIndexes));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Matching query and rank numbers are written into the q and p vectors.
        /// </summary>
        public virtual int findPeptides(int startHit, string str, FIND_FLAGS item, FIND_COMPARE_FLAGS compareFlags, vectori q, vectori p) {
            int ret = msparserPINVOKE.ms_mascotresults_findPeptides(swigCPtr, startHit, str, (int)item, (int)compareFlags, vectori.getCPtr(q), vectori.getCPtr(p));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// The native int is cast to QUANT_COMPONENT_STATUS without validation, so a code outside 0
        /// to 5 would produce an unnamed enum value rather than an exception.
        /// </summary>
        public virtual QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component, ms_quant_method method) {
            QUANT_COMPONENT_STATUS ret = (QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_mascotresults_getQuantitationComponentForPeptide__SWIG_0(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component), ms_quant_method.getCPtr(method));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Omits method and calls __SWIG_1.
        /// </summary>
        public virtual QUANT_COMPONENT_STATUS getQuantitationComponentForPeptide(ms_peptide peptide, ms_quant_component component) {
            QUANT_COMPONENT_STATUS ret = (QUANT_COMPONENT_STATUS)msparserPINVOKE.ms_mascotresults_getQuantitationComponentForPeptide__SWIG_1(swigCPtr, ms_peptide.getCPtr(peptide), ms_quant_component.getCPtr(component));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Returns the native double for index num.
        /// </summary>
        public virtual double getProteinScoreForHistogram(int num) {
            double ret = msparserPINVOKE.ms_mascotresults_getProteinScoreForHistogram(swigCPtr, num);
            return ret;
        }

        /// <summary>
        /// Non-virtual, and forwards to native code.
        /// </summary>
        public bool isNA() {
            bool ret = msparserPINVOKE.ms_mascotresults_isNA(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Returns uint, while FLAGS is an int enum. For example, (uint)FLAGS.MSRES_DUPE_REMOVE_I
        /// is 0x80000000 (2147483648), whereas the enum value itself is negative, so cast before
        /// comparing.
        /// </summary>
        public uint getFlags() {
            uint ret = msparserPINVOKE.ms_mascotresults_getFlags(swigCPtr);
            return ret;
        }

        /// <summary>
        /// A second uint flag word, read separately from getFlags.
        /// </summary>
        public uint getFlags2() {
            uint ret = msparserPINVOKE.ms_mascotresults_getFlags2(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Returns the native int.
        /// </summary>
        public int getMinPepLenInPepSummary() {
            int ret = msparserPINVOKE.ms_mascotresults_getMinPepLenInPepSummary(swigCPtr);
            return ret;
        }

        /// <summary>
        /// countType and dbType are cast to int. The three overloads drop them from the right.
        /// </summary>
        public virtual int getNumHitsAboveIdentity(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveIdentity__SWIG_0(swigCPtr, OneInXprobRnd, (int)countType, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Omits dbType.
        /// </summary>
        public virtual int getNumHitsAboveIdentity(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveIdentity__SWIG_1(swigCPtr, OneInXprobRnd, (int)countType);
            return ret;
        }

        /// <summary>
        /// Only OneInXprobRnd, through __SWIG_2.
        /// </summary>
        public virtual int getNumHitsAboveIdentity(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveIdentity__SWIG_2(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// The decoy counterpart of getNumHitsAboveIdentity, with the same overload layout.
        /// </summary>
        public virtual int getNumDecoyHitsAboveIdentity(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveIdentity__SWIG_0(swigCPtr, OneInXprobRnd, (int)countType, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Omits dbType.
        /// </summary>
        public virtual int getNumDecoyHitsAboveIdentity(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveIdentity__SWIG_1(swigCPtr, OneInXprobRnd, (int)countType);
            return ret;
        }

        /// <summary>
        /// Only OneInXprobRnd.
        /// </summary>
        public virtual int getNumDecoyHitsAboveIdentity(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveIdentity__SWIG_2(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// The homology counterpart of getNumHitsAboveIdentity.
        /// </summary>
        public virtual int getNumHitsAboveHomology(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveHomology__SWIG_0(swigCPtr, OneInXprobRnd, (int)countType, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Omits dbType.
        /// </summary>
        public virtual int getNumHitsAboveHomology(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveHomology__SWIG_1(swigCPtr, OneInXprobRnd, (int)countType);
            return ret;
        }

        /// <summary>
        /// Only OneInXprobRnd.
        /// </summary>
        public virtual int getNumHitsAboveHomology(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumHitsAboveHomology__SWIG_2(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// Decoy hits above homology, with the same overload layout as the others.
        /// </summary>
        public virtual int getNumDecoyHitsAboveHomology(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveHomology__SWIG_0(swigCPtr, OneInXprobRnd, (int)countType, (int)dbType);
            return ret;
        }

        /// <summary>
        /// Omits dbType.
        /// </summary>
        public virtual int getNumDecoyHitsAboveHomology(double OneInXprobRnd, DECOY_STATS_COUNT_TYPE countType) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveHomology__SWIG_1(swigCPtr, OneInXprobRnd, (int)countType);
            return ret;
        }

        /// <summary>
        /// Only OneInXprobRnd.
        /// </summary>
        public virtual int getNumDecoyHitsAboveHomology(double OneInXprobRnd) {
            int ret = msparserPINVOKE.ms_mascotresults_getNumDecoyHitsAboveHomology__SWIG_2(swigCPtr, OneInXprobRnd);
            return ret;
        }

        /// <summary>
        /// Forwards scoreFraction unchanged, and the wrapper keeps no copy.
        /// </summary>
        public virtual void setSubsetsThreshold(double scoreFraction) {
            msparserPINVOKE.ms_mascotresults_setSubsetsThreshold(swigCPtr, scoreFraction);
        }

        /// <summary>
        /// Returns the native double.
        /// </summary>
        public virtual double getProbabilityThreshold() {
            double ret = msparserPINVOKE.ms_mascotresults_getProbabilityThreshold(swigCPtr);
            return ret;
        }

        /// <summary>
        /// A separate native getter from getProbabilityThreshold.
        /// </summary>
        public virtual double getErrTolProbabilityThreshold() {
            double ret = msparserPINVOKE.ms_mascotresults_getErrTolProbabilityThreshold(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Four values come back through out parameters, and success through the bool. There is no
        /// pending-exception check here, unlike getComponentIntensity.
        /// </summary>
        public bool getThresholdForFDRAboveIdentity(double targetFDR, out double OUTPUT, out double arg2, out int arg3, out int arg4) {
            bool ret = msparserPINVOKE.ms_mascotresults_getThresholdForFDRAboveIdentity__SWIG_0(swigCPtr, targetFDR, out OUTPUT, out arg2, out arg3, out arg4);
            return ret;
        }

        /// <summary>
        /// countType and dbType come before the out parameters, and the out names shift to arg4 to
        /// arg6 to match.
        /// </summary>
        public bool getThresholdForFDRAboveIdentity(double targetFDR, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType, out double OUTPUT, out double arg4, out int arg5, out int arg6) {
            bool ret = msparserPINVOKE.ms_mascotresults_getThresholdForFDRAboveIdentity__SWIG_1(swigCPtr, targetFDR, (int)countType, (int)dbType, out OUTPUT, out arg4, out arg5, out arg6);
            return ret;
        }

        /// <summary>
        /// The homology counterpart of the four-out getThresholdForFDRAboveIdentity.
        /// </summary>
        public bool getThresholdForFDRAboveHomology(double targetFDR, out double OUTPUT, out double arg2, out int arg3, out int arg4) {
            bool ret = msparserPINVOKE.ms_mascotresults_getThresholdForFDRAboveHomology__SWIG_0(swigCPtr, targetFDR, out OUTPUT, out arg2, out arg3, out arg4);
            return ret;
        }

        /// <summary>
        /// Adds countType and dbType, in the same order as the identity overload.
        /// </summary>
        public bool getThresholdForFDRAboveHomology(double targetFDR, DECOY_STATS_COUNT_TYPE countType, DB_MATCH_TYPE dbType, out double OUTPUT, out double arg4, out int arg5, out int arg6) {
            bool ret = msparserPINVOKE.ms_mascotresults_getThresholdForFDRAboveHomology__SWIG_1(swigCPtr, targetFDR, (int)countType, (int)dbType, out OUTPUT, out arg4, out arg5, out arg6);
            return ret;
        }

        /// <summary>
        /// Two doubles come back through out parameters. The pending check runs after they are set,
        /// so they may hold values even when an exception follows.
        /// </summary>
        public virtual bool getComponentIntensity(int q, int p, string componentName, out double OUTPUT, out double arg4) {
            bool ret = msparserPINVOKE.ms_mascotresults_getComponentIntensity(swigCPtr, q, p, componentName, out OUTPUT, out arg4);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

        /// <summary>
        /// Returns an owned vectori.
        /// </summary>
        public virtual vectori getPepsWithSameScore(int q, int p) {
            vectori ret = new vectori(msparserPINVOKE.ms_mascotresults_getPepsWithSameScore(swigCPtr, q, p), true);
            return ret;
        }

        /// <summary>
        /// dupeFlags is a ushort. All dupeStatus bits fit in it, for example dupe_query_same |
        /// dupe_seq_same gives 3.
        /// </summary>
        public bool queryRemoveThisPeptide(ushort dupeFlags) {
            bool ret = msparserPINVOKE.ms_mascotresults_queryRemoveThisPeptide(swigCPtr, dupeFlags);
            return ret;
        }

        /// <summary>
        /// Takes the same ushort flag word as queryRemoveThisPeptide.
        /// </summary>
        public bool queryScoreThisPeptide(ushort dupeFlags) {
            bool ret = msparserPINVOKE.ms_mascotresults_queryScoreThisPeptide(swigCPtr, dupeFlags);
            return ret;
        }

        /// <summary>
        /// prot is passed by handle, so a null ms_protein becomes a zero pointer.
        /// </summary>
        public virtual bool loadPepMatchesForProteinFromCache(ms_protein prot, bool loadRelated) {
            bool ret = msparserPINVOKE.ms_mascotresults_loadPepMatchesForProteinFromCache__SWIG_0(swigCPtr, ms_protein.getCPtr(prot), loadRelated);
            return ret;
        }

        /// <summary>
        /// Omits loadRelated.
        /// </summary>
        public virtual bool loadPepMatchesForProteinFromCache(ms_protein prot) {
            bool ret = msparserPINVOKE.ms_mascotresults_loadPepMatchesForProteinFromCache__SWIG_1(swigCPtr, ms_protein.getCPtr(prot));
            return ret;
        }

        /// <summary>
        /// Native range check for q and p. The wrapper itself validates nothing.
        /// </summary>
        public virtual bool isValidQandP(int q, int p) {
            bool ret = msparserPINVOKE.ms_mascotresults_isValidQandP(swigCPtr, q, p);
            return ret;
        }

        /// <summary>
        /// The peptide is passed by handle, and a managed string copy comes back.
        /// </summary>
        public string lookupParsedLocalModsStr(ms_peptide thisOnePep) {
            string ret = msparserPINVOKE.ms_mascotresults_lookupParsedLocalModsStr(swigCPtr, ms_peptide.getCPtr(thisOnePep));
            return ret;
        }

        /// <summary>
        /// Sent to createUnassignedList as 0, 1 and 2.
        /// </summary>
        public enum sortBy {
            QUERY,
            SCORE,
            INTENSITY
        }

        /// <summary>
        /// Values are 0 to 5. QCS_OK_MULTIPLE_MATCHES (5) follows the error codes, so a test like
        /// status &lt; QCS_ERROR_NO_METHOD misses it.
        /// </summary>
        public enum QUANT_COMPONENT_STATUS {
            QCS_OK,
            QCS_OK_NO_MATCH,
            QCS_ERROR_NO_METHOD,
            QCS_ERROR_NO_COMPONENTS,
            QCS_ERROR_BAD_COMPONENT_NAME,
            QCS_OK_MULTIPLE_MATCHES
        }

        /// <summary>
        /// Independent bits 0x01 to 0x10, combinable with OR. All five together give 0x1F (31).
        /// </summary>
        public enum dupeStatus {
            dupe_query_same = 1,
            dupe_seq_same = 0x02,
            dupe_mods_same = 0x04,
            dupe_pos_same = 0x08,
            dupe_protein_same = 0x10
        }

        /// <summary>
        /// Implicit values 0 to 5. QMATCH_PLUGHOLE_SEC_LAST is 6, equal to the number of sections
        /// before it.
        /// </summary>
        public enum QMATCH_PLUGHOLE_INDEX_SECTIONS {
            QMATCH_PLUGHOLE_SEC_SUMMARY,
            QMATCH_PLUGHOLE_SEC_DECOYSUMMARY,
            QMATCH_PLUGHOLE_SEC_ERRTOLSUMMARY,
            QMATCH_PLUGHOLE_SEC_LIBRARYSUMMARY,
            QMATCH_PLUGHOLE_SEC_CROSSLINK_SUMMARY,
            QMATCH_PLUGHOLE_SEC_ERRTOLDECOYSUMMARY,
            QMATCH_PLUGHOLE_SEC_LAST
        }

        /// <summary>
        /// For the rank entries, the hex value equals the rank number, from HOMTHR_RANK1 = 1 to
        /// HOMTHR_RANK20 = 0x14 (20).
        /// </summary>
        public enum HOMOLOGY_THRESHOLD_SOURCE {
            HOMTHR_RANK1 = 0x01,
            HOMTHR_RANK2 = 0x02,
            HOMTHR_RANK3 = 0x03,
            HOMTHR_RANK4 = 0x04,
            HOMTHR_RANK5 = 0x05,
            HOMTHR_RANK6 = 0x06,
            HOMTHR_RANK7 = 0x07,
            HOMTHR_RANK8 = 0x08,
            HOMTHR_RANK9 = 0x09,
            HOMTHR_RANK10 = 0x0A,
            HOMTHR_RANK11 = 0x0B,
            HOMTHR_RANK12 = 0x0C,
            HOMTHR_RANK13 = 0x0D,
            HOMTHR_RANK14 = 0x0E,
            HOMTHR_RANK15 = 0x0F,
            HOMTHR_RANK16 = 0x10,
            HOMTHR_RANK17 = 0x11,
            HOMTHR_RANK18 = 0x12,
            HOMTHR_RANK19 = 0x13,
            HOMTHR_RANK20 = 0x14,
            /// <summary>
            /// The two non-rank sources are negative, so the sign alone separates them from the
            /// rank values.
            /// </summary>
            HOMTHR_FASTA = -1,
            HOMTHR_SL = -2
        }

        /// <summary>
        /// A bit layout: general options use 0x01 to 0x800, dupe-include options use 0x2000 to
        /// 0x200000, and dupe-remove options use 0x400000 to 0x80000000. Bit 0x1000 has no member.
        /// </summary>
        public enum FLAGS {
            MSRES_NOFLAG = 0x00,
            MSRES_GROUP_PROTEINS = 0x01,
            MSRES_SHOW_SUBSETS = 0x02,
            MSRES_SUBSETS_DIFF_PROT = 0x04,
            MSRES_REQUIRE_BOLD_RED = 0x08,
            MSRES_SHOW_ALL_FROM_ERR_TOL = 0x10,
            MSRES_IGNORE_PMF_MIXTURE = 0x20,
            MSRES_MUDPIT_PROTEIN_SCORE = 0x40,
            MSRES_DECOY = 0x80,
            MSRES_INTEGRATED_ERR_TOL = 0x100,
            MSRES_ERR_TOL = 0x200,
            MSRES_MAXHITS_OVERRIDES_MINPROB = 0x400,
            MSRES_CLUSTER_PROTEINS = 0x800,
            /// <summary>
            /// Zero, the same as MSRES_NOFLAG, so a bit test cannot detect it.
            /// </summary>
            MSRES_DUPE_INCL_IN_SCORE_NONE = 0,
            MSRES_DUPE_INCL_IN_SCORE_A = 0x2000,
            MSRES_DUPE_INCL_IN_SCORE_B = 0x4000,
            MSRES_DUPE_INCL_IN_SCORE_C = 0x8000,
            MSRES_DUPE_INCL_IN_SCORE_D = 0x10000,
            MSRES_DUPE_INCL_IN_SCORE_E = 0x20000,
            MSRES_DUPE_INCL_IN_SCORE_F = 0x40000,
            MSRES_DUPE_INCL_IN_SCORE_G = 0x80000,
            MSRES_DUPE_INCL_IN_SCORE_H = 0x100000,
            MSRES_DUPE_INCL_IN_SCORE_I = 0x200000,
            /// <summary>
            /// Unlike MSRES_DUPE_INCL_IN_SCORE_NONE, this is a real bit (0x00400000) and can be
            /// tested with AND.
            /// </summary>
            MSRES_DUPE_REMOVE_NONE = 0x00400000,
            MSRES_DUPE_REMOVE_A = 0x00800000,
            MSRES_DUPE_REMOVE_B = 0x01000000,
            MSRES_DUPE_REMOVE_C = 0x02000000,
            MSRES_DUPE_REMOVE_D = 0x04000000,
            MSRES_DUPE_REMOVE_E = 0x08000000,
            MSRES_DUPE_REMOVE_F = 0x10000000,
            MSRES_DUPE_REMOVE_G = 0x20000000,
            MSRES_DUPE_REMOVE_H = 0x40000000,
            /// <summary>
            /// unchecked is needed because 0x80000000 exceeds int.MaxValue. The stored value is
            /// -2147483648.
            /// </summary>
            MSRES_DUPE_REMOVE_I = unchecked((int)0x80000000),
            /// <summary>
            /// 0x04800000 = 0x04000000 | 0x00800000, that is, MSRES_DUPE_REMOVE_D combined with
            /// MSRES_DUPE_REMOVE_A.
            /// </summary>
            MSRES_DUPE_DEFAULT = 0x04800000
        }

        /// <summary>
        /// One bit per task, from 0x01 to 0x80. The named tasks together make 0xFF.
        /// </summary>
        public enum COMPLETED_TASKS {
            CT_NONE = 0x00,
            CT_LOADQUERIES = 0x01,
            CT_SRCRANKINITIALISED = 0x02,
            CT_PERCOLATORRESULTS = 0x04,
            CT_INFERENCING = 0x08,
            CT_UNASSIGNEDLIST = 0x10,
            CT_COMPONENTINTENSITIES = 0x20,
            CT_COUNTMODS = 0x40,
            CT_CREATECDB = 0x80,
            /// <summary>
            /// 0xFFFF sets all 16 low bits, which covers every task bit listed above.
            /// </summary>
            CT_ALLDONE = 0xFFFF
        }

        /// <summary>
        /// Sent to getIonsScoreHistogram as 0 and 1.
        /// </summary>
        public enum IONS_HISTOGRAM {
            IH_INCLUDE_TOP_MATCHES,
            IH_INCLUDE_TOP_10_MATCHES
        }

        /// <summary>
        /// Peptide search targets are single bits inside FT_PEPTIDE_FIND_MASK (0x0FFF), and the two
        /// protein targets sit above it. For example, FT_PROTEIN_ACCESSION &amp;
        /// FT_PEPTIDE_FIND_MASK is 0.
        /// </summary>
        public enum FIND_FLAGS {
            FT_PEPTIDE_EXP_MZ = 0x0001,
            FT_PEPTIDE_EXP_MR = 0x0002,
            FT_PEPTIDE_CALC_MZ = 0x0004,
            FT_PEPTIDE_CALC_MR = 0x0008,
            FT_PEPTIDE_STRING = 0x0010,
            FT_PEPTIDE_QUERY = 0x0020,
            FT_PEPTIDE_VARMOD = 0x0040,
            FT_PEPTIDE_FIXMOD = 0x0080,
            FT_PEPTIDE_ETMOD = 0x0100,
            FT_PEPTIDE_SLMOD = 0x0200,
            FT_PEPTIDE_VARMOD_BYNAME = 0x0400,
            /// <summary>
            /// The mask is not a target. ANDing with it keeps only the peptide bits.
            /// </summary>
            FT_PEPTIDE_FIND_MASK = 0x0FFF,
            FT_PROTEIN_ACCESSION = 0x1000,
            FT_PROTEIN_DESCRIPTION = 0x2000
        }

        /// <summary>
        /// Each nibble group has its own mask: string part 0x000F, case 0x00F0, direction 0x0F00,
        /// unassigned 0x6000, scoring 0xF0000 and protein-ignore 0xF00000.
        /// </summary>
        public enum FIND_COMPARE_FLAGS {
            FC_COMPLETESTR = 0x0001,
            FC_SUBSTR = 0x0002,
            /// <summary>
            /// 3 equals FC_COMPLETESTR | FC_SUBSTR, so the string-part values are codes to compare
            /// after masking with FC_MASK_STR_PART. A HasFlag(FC_SUBSTR) test would also match this
            /// value.
            /// </summary>
            FC_STARTSTR = 0x0003,
            FC_STRTOK = 0x0004,
            FC_MASK_STR_PART = 0x000F,
            /// <summary>
            /// Case-insensitive is the zero value, so it applies whenever no bit under FC_MASK_CASE
            /// is set. FC_FORWARD works the same way for direction.
            /// </summary>
            FC_CASE_INSENSITIVE = 0x0000,
            FC_CASE_SENSITIVE = 0x0010,
            FC_MASK_CASE = 0x00F0,
            FC_FORWARD = 0x0000,
            FC_REVERSE = 0x0100,
            FC_MASK_DIRECTION = 0x0F00,
            FC_RESTRICT_TO_HIT = 0x1000,
            FC_LOOP_INTO_UNASSIGNED = 0x2000,
            FC_LOOP_FROM_UNASSIGNED = 0x4000,
            FC_UNASSIGNED_MASK = 0x6000,
            FC_SEARCH_ALL_RANKS = 0x8000,
            /// <summary>
            /// Both names below have the value 0, so either means that no scoring bit is set.
            /// </summary>
            FC_ALL_PEPTIDES = 0x0,
            FC_ALL_PEPTITDES = 0x0,
            FC_SIGNIFICANT_PEPTIDES = 0x10000,
            FC_SEARCH_IGNORED_RANKS = 0x20000,
            /// <summary>
            /// FC_SIGNIFICANT_PEPTIDES and FC_SEARCH_IGNORED_RANKS lie under this mask.
            /// </summary>
            FC_SCORING_MASK = 0xF0000,
            FC_PROTEIN_IGN_SAMESETS = 0x100000,
            FC_PROTEIN_IGN_SUBSETS = 0x200000,
            FC_PROTEIN_IGN_FAMILY = 0x400000,
            FC_PROTEIN_IGN_MASK = 0xF00000,
            /// <summary>
            /// 0x1000000 lies outside every mask above.
            /// </summary>
            FC_PROTEIN_INC_ALT_ACC = 0x1000000
        }

        /// <summary>
        /// Implicit numbering continues from 1, giving TCM_PAIRWISE_MAXIMUM = 2 and
        /// TCM_PAIRWISE_AVERAGE = 3. The FIRST and LAST values bound that range of 1 to 3.
        /// </summary>
        public enum TREE_CLUSTER_METHOD {
            TCM_FIRST_VALUE = 1,
            TCM_PAIRWISE_SINGLE = 1,
            TCM_PAIRWISE_MAXIMUM,
            TCM_PAIRWISE_AVERAGE,
            TCM_LAST_VALUE = 3
        }

        /// <summary>
        /// Implicit values 0 to 2, with ETPEP_UNKNOWN last.
        /// </summary>
        public enum ERROR_TOLERANT_PEPTIDE {
            ETPEP_YES,
            ETPEP_NO,
            ETPEP_UNKNOWN
        }

        /// <summary>
        /// Passed as countType: 0 for PSM, 1 for sequence.
        /// </summary>
        public enum DECOY_STATS_COUNT_TYPE {
            DS_COUNT_PSM,
            DS_COUNT_SEQUENCE
        }

        /// <summary>
        /// Values 0 and 1. No method shown here takes this enum.
        /// </summary>
        public enum DECOY_STATS_THRESHOLD_TYPE {
            DS_IDENTITY,
            DS_HOMOLOGY
        }

        /// <summary>
        /// Sent to getPeptideThreshold as 0, 1 and 2.
        /// </summary>
        public enum THRESHOLD_TYPE {
            TT_HOMOLOGY,
            TT_IDENTITY,
            TT_PEPSUM_DEFAULT
        }

        /// <summary>
        /// Sent as dbType codes 0 to 4.
        /// </summary>
        public enum DB_MATCH_TYPE {
            DM_FASTA,
            DM_SPECTRAL_LIBRARY,
            DM_BOTH,
            DM_FASTA_FIRST_PASS,
            DM_FASTA_SECOND_PASS
        }

        /// <summary>
        /// UPR_WITHIN_FAMILY, UPR_WITHIN_FAMILY_MEMBER and UPR_IGNORE_SUBSET_PROTEINS are separate
        /// bits, 1, 2 and 4.
        /// </summary>
        public enum UNIQUE_PEP_RULES {
            UPR_WITHIN_FAMILY = 1,
            UPR_WITHIN_FAMILY_MEMBER = 2,
            UPR_IGNORE_SUBSET_PROTEINS = 4,
            /// <summary>
            /// 2 + 4 = 6, which matches UPR_WITHIN_FAMILY_MEMBER | UPR_IGNORE_SUBSET_PROTEINS
            /// because the bits do not overlap.
            /// </summary>
            UPR_DEFAULT = UPR_WITHIN_FAMILY_MEMBER + UPR_IGNORE_SUBSET_PROTEINS
        }
    }
}

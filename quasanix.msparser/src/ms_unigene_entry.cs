/*
 * Holds one unigene record as a native object, which either this wrapper owns and frees or
 * something else owns, and reads its fields back through native getter calls. The two public
 * constructors build an owned record, either read from an open file for a given unigene or
 * assembled from explicit field values. The internal constructor wraps an existing pointer with
 * whatever ownership flag the caller chooses. Dispose, the finalizer and swigRelease all go
 * through Dispose(bool), which frees the native record at most once and then zeroes the handle.
 */
namespace quasanix.msparser {
    public class ms_unigene_entry : System.IDisposable {
        /// <summary>
        /// HandleRef ties the native pointer to this wrapper, keeping the wrapper from being
        /// collected while a native call using it is still running.
        /// </summary>
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        /// <summary>
        /// True only when this wrapper must delete the native record; it is cleared before release
        /// so a second Dispose never deletes it again.
        /// </summary>
        protected bool swigCMemOwn;

        internal ms_unigene_entry(nint cPtr, bool cMemoryOwn) {
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_unigene_entry obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
        }

        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_unigene_entry obj) {
            if (obj != null) {
                if (!obj.swigCMemOwn)
                    throw new System.ApplicationException("Cannot release ownership as memory is not owned");
                System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
                obj.swigCMemOwn = false;
                obj.Dispose();
                return ptr;
            } else {
                return new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
            }
        }

        ~ms_unigene_entry() {
            Dispose(false);
        }

        public void Dispose() {
            Dispose(true);
            // After an explicit Dispose the finalizer would only find a zero handle, so it is
            // suppressed.
            System.GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            // The lock serializes Dispose calls on one instance; the first call clears the flag
            // and the handle, so any later call skips the delete.
            lock(this) {
                if(swigCPtr.Handle != System.IntPtr.Zero) {
                    if (swigCMemOwn) {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_unigene_entry(swigCPtr);
                    }
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
                }
            }
        }

        public ms_unigene_entry(SWIGTYPE_p_FILE f, ms_unigene unigene) : this(msparserPINVOKE.new_ms_unigene_entry__SWIG_0(SWIGTYPE_p_FILE.getCPtr(f), ms_unigene.getCPtr(unigene)), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        /// <summary>
        /// Builds an owned record from explicit values; fileOffset is a 64-bit long, matching
        /// getFileOffset.
        /// </summary>
        public ms_unigene_entry(string id, string title, string gene, string cytoBand, string locusLink, string express, int chromosome, int numAccessions, long fileOffset) : this(msparserPINVOKE.new_ms_unigene_entry__SWIG_1(id, title, gene, cytoBand, locusLink, express, chromosome, numAccessions, fileOffset), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public int getNumAccessions() {
            int ret = msparserPINVOKE.ms_unigene_entry_getNumAccessions(swigCPtr);
            return ret;
        }


        public string getID() {
            string ret = msparserPINVOKE.ms_unigene_entry_getID(swigCPtr);
            return ret;
        }


        public string getTitle() {
            string ret = msparserPINVOKE.ms_unigene_entry_getTitle(swigCPtr);
            return ret;
        }


        public string getGene() {
            string ret = msparserPINVOKE.ms_unigene_entry_getGene(swigCPtr);
            return ret;
        }


        public string getCytoBand() {
            string ret = msparserPINVOKE.ms_unigene_entry_getCytoBand(swigCPtr);
            return ret;
        }


        public string getLocusLink() {
            string ret = msparserPINVOKE.ms_unigene_entry_getLocusLink(swigCPtr);
            return ret;
        }


        public string getExpress() {
            string ret = msparserPINVOKE.ms_unigene_entry_getExpress(swigCPtr);
            return ret;
        }


        public int getChromosome() {
            int ret = msparserPINVOKE.ms_unigene_entry_getChromosome(swigCPtr);
            return ret;
        }


        public long getFileOffset() {
            long ret = msparserPINVOKE.ms_unigene_entry_getFileOffset(swigCPtr);
            return ret;
        }

    }
}

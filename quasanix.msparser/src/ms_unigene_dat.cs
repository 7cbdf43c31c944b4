/*
 * Wraps a native unigene object created from a result file and a file name. It answers entry
 * lookups by id and unigene lookups by accession and index. The public constructor creates an
 * owned native object, and each lookup passes this class's own handle. Dispose deletes the native
 * object when it is owned, then hands over to the base Dispose.
 */
namespace quasanix.msparser {
    public class ms_unigene_dat : ms_unigene {
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        /// <summary>
        /// The base class gets the upcast pointer while this class keeps the original, so the calls
        /// below use a handle of the exact native type.
        /// </summary>
        internal ms_unigene_dat(nint cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_unigene_dat_SWIGUpcast(cPtr), cMemoryOwn) {
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_unigene_dat obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
        }

        /// <summary>
        /// Hands ownership out: clearing the flag first makes Dispose only zero the handle, and the
        /// saved handle is returned to the caller.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_unigene_dat obj) {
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

        protected override void Dispose(bool disposing)
        {
            lock(this) {
                if(swigCPtr.Handle != System.IntPtr.Zero) {
                    if (swigCMemOwn) {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_unigene_dat(swigCPtr);
                    }
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
                }
                base.Dispose(disposing);
            }
        }

        public ms_unigene_dat(ms_mascotresfile_dat resfile, string filename) : this(msparserPINVOKE.new_ms_unigene_dat(ms_mascotresfile_dat.getCPtr(resfile), filename), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }

        /// <summary>
        /// A zero pointer gives null; otherwise the wrapper does not own the entry, so disposing it
        /// leaves the native entry in place.
        /// </summary>
        public override ms_unigene_entry findEntry(string id) {
            System.IntPtr cPtr = msparserPINVOKE.ms_unigene_dat_findEntry(swigCPtr, id);
            ms_unigene_entry ret = (cPtr == System.IntPtr.Zero) ? null : new ms_unigene_entry(cPtr, false);
            return ret;
        }

        public override string getUnigeneForAccession(string accession, int index) {
            string ret = msparserPINVOKE.ms_unigene_dat_getUnigeneForAccession(swigCPtr, accession, index);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }

    }
}

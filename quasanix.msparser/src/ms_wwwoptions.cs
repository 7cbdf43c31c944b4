/*
 * Holds a list of ms_wwwentry records plus a section-available flag in a native object derived
 * from ms_customproperty. Entries are read by index or by database name. They are edited with
 * append, set, drop and clear calls that pass entry handles to the native list. The constructor
 * gives the base class an upcast pointer while this class keeps its own. Dispose deletes the
 * native object when it is owned, then calls the base Dispose.
 */
namespace quasanix.msparser {
    public class ms_wwwoptions : ms_customproperty {
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        /// <summary>
        /// Two handles are kept: the base class's handle for inherited calls, and this one, of the
        /// exact native type, for the calls below.
        /// </summary>
        internal ms_wwwoptions(nint cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_wwwoptions_SWIGUpcast(cPtr), cMemoryOwn) {
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_wwwoptions obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
        }

        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_wwwoptions obj) {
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
            // swigCMemOwn is the base class's flag; clearing it before delete_ms_wwwoptions and
            // before base.Dispose means the base no longer sees the object as owned.
            lock(this) {
                if(swigCPtr.Handle != System.IntPtr.Zero) {
                    if (swigCMemOwn) {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_wwwoptions(swigCPtr);
                    }
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
                }
                base.Dispose(disposing);
            }
        }


        public ms_wwwoptions() : this(msparserPINVOKE.new_ms_wwwoptions__SWIG_0(), true) {
        }


        public ms_wwwoptions(ms_wwwoptions src) : this(msparserPINVOKE.new_ms_wwwoptions__SWIG_1(ms_wwwoptions.getCPtr(src)), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public void defaultValues() {
            msparserPINVOKE.ms_wwwoptions_defaultValues(swigCPtr);
        }


        public void copyFrom(ms_wwwoptions right) {
            msparserPINVOKE.ms_wwwoptions_copyFrom(swigCPtr, ms_wwwoptions.getCPtr(right));
        }


        public bool isSectionAvailable() {
            bool ret = msparserPINVOKE.ms_wwwoptions_isSectionAvailable(swigCPtr);
            return ret;
        }


        public void setSectionAvailable(bool value) {
            msparserPINVOKE.ms_wwwoptions_setSectionAvailable(swigCPtr, value);
        }


        public int getNumberOfEntries() {
            int ret = msparserPINVOKE.ms_wwwoptions_getNumberOfEntries(swigCPtr);
            return ret;
        }


        /// <summary>
        /// Returns null for a zero native pointer; otherwise it returns a wrapper that does not own
        /// the entry, so its Dispose never deletes the entry held in the list.
        /// </summary>
        public ms_wwwentry getEntry(int index) {
            System.IntPtr cPtr = msparserPINVOKE.ms_wwwoptions_getEntry(swigCPtr, index);
            ms_wwwentry ret = (cPtr == System.IntPtr.Zero) ? null : new ms_wwwentry(cPtr, false);
            return ret;
        }


        /// <summary>
        /// Looks an entry up by database name through a native call; null means no pointer came
        /// back, and the returned wrapper is again non-owning.
        /// </summary>
        public ms_wwwentry getSeqEntryByName(string dbName) {
            System.IntPtr cPtr = msparserPINVOKE.ms_wwwoptions_getSeqEntryByName(swigCPtr, dbName);
            ms_wwwentry ret = (cPtr == System.IntPtr.Zero) ? null : new ms_wwwentry(cPtr, false);
            return ret;
        }


        /// <summary>
        /// Same null and ownership handling as getSeqEntryByName, through a separate native lookup.
        /// </summary>
        public ms_wwwentry getRepEntryByName(string dbName) {
            System.IntPtr cPtr = msparserPINVOKE.ms_wwwoptions_getRepEntryByName(swigCPtr, dbName);
            ms_wwwentry ret = (cPtr == System.IntPtr.Zero) ? null : new ms_wwwentry(cPtr, false);
            return ret;
        }


        public void clearEntries() {
            msparserPINVOKE.ms_wwwoptions_clearEntries(swigCPtr);
        }


        /// <summary>
        /// The item is passed by handle; a null item reaches the native call as a zero pointer.
        /// </summary>
        public void appendEntry(ms_wwwentry item) {
            msparserPINVOKE.ms_wwwoptions_appendEntry(swigCPtr, ms_wwwentry.getCPtr(item));
        }


        public void setEntry(int index, ms_wwwentry item) {
            msparserPINVOKE.ms_wwwoptions_setEntry(swigCPtr, index, ms_wwwentry.getCPtr(item));
        }


        public void dropEntry(int index) {
            msparserPINVOKE.ms_wwwoptions_dropEntry(swigCPtr, index);
        }

    }
}

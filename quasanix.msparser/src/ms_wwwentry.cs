/*
 * Wraps a native record holding a name, a WWW_TYPE, a parse rule number, a host name, a port
 * number and a path. Each getter and setter is a direct native call on this wrapper's handle with
 * no pending-exception check; only the copy constructor checks. Instances built here own their
 * native record, whereas ms_wwwoptions hands out non-owning ones whose Dispose just zeroes the
 * handle.
 */
namespace quasanix.msparser {
    public class ms_wwwentry : System.IDisposable {
        /// <summary>
        /// HandleRef keeps this wrapper reachable for the duration of each native call that
        /// receives the pointer.
        /// </summary>
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        protected bool swigCMemOwn;

        internal ms_wwwentry(nint cPtr, bool cMemoryOwn) {
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_wwwentry obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
        }

        /// <summary>
        /// Releases ownership to the caller: the flag is cleared before Dispose so the native
        /// record survives, and the original handle is returned. It throws if this wrapper never
        /// owned the record.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_wwwentry obj) {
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

        ~ms_wwwentry() {
            Dispose(false);
        }

        public void Dispose() {
            Dispose(true);
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Under the lock, the native record is deleted only while the handle is non-zero and the
        /// flag is set; a non-owning wrapper just has its handle zeroed.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            lock(this) {
                if(swigCPtr.Handle != System.IntPtr.Zero) {
                    if (swigCMemOwn) {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_wwwentry(swigCPtr);
                    }
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
                }
            }
        }

        public ms_wwwentry() : this(msparserPINVOKE.new_ms_wwwentry__SWIG_0(), true) {
        }


        /// <summary>
        /// Copies src into a new owned native record and rethrows any pending native exception.
        /// </summary>
        public ms_wwwentry(ms_wwwentry src) : this(msparserPINVOKE.new_ms_wwwentry__SWIG_1(ms_wwwentry.getCPtr(src)), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public void defaultValues() {
            msparserPINVOKE.ms_wwwentry_defaultValues(swigCPtr);
        }


        /// <summary>
        /// right is passed as a handle, so a null right reaches the native call as a zero pointer.
        /// </summary>
        public void copyFrom(ms_wwwentry right) {
            msparserPINVOKE.ms_wwwentry_copyFrom(swigCPtr, ms_wwwentry.getCPtr(right));
        }


        public string getName() {
            string ret = msparserPINVOKE.ms_wwwentry_getName(swigCPtr);
            return ret;
        }


        public void setName(string value) {
            msparserPINVOKE.ms_wwwentry_setName(swigCPtr, value);
        }


        public WWW_TYPE getType() {
            // The native int is cast to WWW_TYPE without a range check; setType sends the enum's
            // int value back.
            WWW_TYPE ret = (WWW_TYPE)msparserPINVOKE.ms_wwwentry_getType(swigCPtr);
            return ret;
        }


        public void setType(WWW_TYPE value) {
            msparserPINVOKE.ms_wwwentry_setType(swigCPtr, (int)value);
        }


        public int getParseRule() {
            int ret = msparserPINVOKE.ms_wwwentry_getParseRule(swigCPtr);
            return ret;
        }


        public void setParseRule(int value) {
            msparserPINVOKE.ms_wwwentry_setParseRule(swigCPtr, value);
        }


        public string getHostName() {
            string ret = msparserPINVOKE.ms_wwwentry_getHostName(swigCPtr);
            return ret;
        }


        public void setHostName(string value) {
            msparserPINVOKE.ms_wwwentry_setHostName(swigCPtr, value);
        }


        public int getPortNumber() {
            int ret = msparserPINVOKE.ms_wwwentry_getPortNumber(swigCPtr);
            return ret;
        }


        public void setPortNumber(int value) {
            msparserPINVOKE.ms_wwwentry_setPortNumber(swigCPtr, value);
        }


        public string getPath() {
            string ret = msparserPINVOKE.ms_wwwentry_getPath(swigCPtr);
            return ret;
        }


        public void setPath(string value) {
            msparserPINVOKE.ms_wwwentry_setPath(swigCPtr, value);
        }

    }
}

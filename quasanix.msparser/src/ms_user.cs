/*
 * Represents a user account held in a native object: numeric id, name, full name, email address,
 * password, password expiry, account type, enabled flag and named string parameters. Every getter
 * and setter forwards to a native call on this wrapper's handle. Setters that take strings, along
 * with the password and parameter calls, rethrow any pending native exception afterwards; the
 * numeric and bool setters do not check. The wrapper owns the native objects it constructs and
 * frees each one once through Dispose(bool), reached from an explicit Dispose, the finalizer or
 * swigRelease.
 */
namespace quasanix.msparser {
    public class ms_user : System.IDisposable {
        private System.Runtime.InteropServices.HandleRef swigCPtr;
        protected bool swigCMemOwn;

        internal ms_user(nint cPtr, bool cMemoryOwn) {
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
        }

        internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_user obj) {
            return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
        }

        /// <summary>
        /// Transfers ownership out: it throws if this wrapper does not own the native user.
        /// Otherwise it clears the flag so Dispose only zeroes the handle, and returns the saved
        /// handle; a null argument gives a zero handle.
        /// </summary>
        internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_user obj) {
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

        ~ms_user() {
            Dispose(false);
        }

        public void Dispose() {
            Dispose(true);
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// The finalizer path and an explicit Dispose run the same release under a lock. The flag
        /// is cleared before delete_ms_user and the handle is zeroed, so repeat calls do nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            lock(this) {
                if(swigCPtr.Handle != System.IntPtr.Zero) {
                    if (swigCMemOwn) {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_user(swigCPtr);
                    }
                    swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
                }
            }
        }

        /// <summary>
        /// The enum is passed as its int value, so the implicit numbering of usertype must match
        /// the native side; for example, USER_NORMAL is sent as 1.
        /// </summary>
        public ms_user(int userID, string userName, string password, int passwordExpiry, string fullName, string emailAddress, ms_user.usertype userType, bool enabled) : this(msparserPINVOKE.new_ms_user__SWIG_0(userID, userName, password, passwordExpiry, fullName, emailAddress, (int)userType, enabled), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        /// <summary>
        /// This constructor has no pending-exception check, unlike the other two.
        /// </summary>
        public ms_user() : this(msparserPINVOKE.new_ms_user__SWIG_1(), true) {
        }


        /// <summary>
        /// Copies another user into a new native object owned by this wrapper; a null src is passed
        /// as a zero handle.
        /// </summary>
        public ms_user(ms_user src) : this(msparserPINVOKE.new_ms_user__SWIG_2(ms_user.getCPtr(src)), true) {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public ms_user.usertype getUserType() {
            // The native int is cast without a range check, so a value outside the seven members
            // of usertype still comes back as a usertype.
            ms_user.usertype ret = (ms_user.usertype)msparserPINVOKE.ms_user_getUserType(swigCPtr);
            return ret;
        }


        public void setUserType(ms_user.usertype newVal) {
            msparserPINVOKE.ms_user_setUserType(swigCPtr, (int)newVal);
        }


        public string getFullName() {
            string ret = msparserPINVOKE.ms_user_getFullName(swigCPtr);
            return ret;
        }


        public void setFullName(string newVal) {
            msparserPINVOKE.ms_user_setFullName(swigCPtr, newVal);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public string getEncryptedPassword() {
            string ret = msparserPINVOKE.ms_user_getEncryptedPassword(swigCPtr);
            return ret;
        }


        public void setEncryptedPassword(string newVal) {
            msparserPINVOKE.ms_user_setEncryptedPassword(swigCPtr, newVal);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public void setPassword(string barePassword) {
            msparserPINVOKE.ms_user_setPassword(swigCPtr, barePassword);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        /// <summary>
        /// errorFlag is passed as a native int pointer through its own handle wrapper. The bool
        /// result comes from the native check, and any pending native exception is rethrown before
        /// it is returned.
        /// </summary>
        public bool validatePassword(string pwd, SWIGTYPE_p_int errorFlag) {
            bool ret = msparserPINVOKE.ms_user_validatePassword(swigCPtr, pwd, SWIGTYPE_p_int.getCPtr(errorFlag));
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }


        public long getPasswordExpiry() {
            long ret = msparserPINVOKE.ms_user_getPasswordExpiry(swigCPtr);
            return ret;
        }


        public void setPasswordExpiry(long newVal) {
            msparserPINVOKE.ms_user_setPasswordExpiry(swigCPtr, newVal);
        }


        public int getID() {
            int ret = msparserPINVOKE.ms_user_getID(swigCPtr);
            return ret;
        }


        public void setID(int newVal) {
            msparserPINVOKE.ms_user_setID(swigCPtr, newVal);
        }


        public string getName() {
            string ret = msparserPINVOKE.ms_user_getName(swigCPtr);
            return ret;
        }


        public void setName(string newVal) {
            msparserPINVOKE.ms_user_setName(swigCPtr, newVal);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public bool isAccountEnabled() {
            bool ret = msparserPINVOKE.ms_user_isAccountEnabled(swigCPtr);
            return ret;
        }


        public void setAccountEnabled(bool newVal) {
            msparserPINVOKE.ms_user_setAccountEnabled(swigCPtr, newVal);
        }


        public string getEmailAddress() {
            string ret = msparserPINVOKE.ms_user_getEmailAddress(swigCPtr);
            return ret;
        }


        public void setEmailAddress(string newVal) {
            msparserPINVOKE.ms_user_setEmailAddress(swigCPtr, newVal);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }


        public bool hasPasswordExpired() {
            bool ret = msparserPINVOKE.ms_user_hasPasswordExpired(swigCPtr);
            return ret;
        }


        /// <summary>
        /// Stores, reads and clears named string parameters on the native user; the bool results
        /// come straight from the native calls.
        /// </summary>
        public bool saveStringParam(string name, string param) {
            bool ret = msparserPINVOKE.ms_user_saveStringParam(swigCPtr, name, param);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }


        public string getStringParam(string name) {
            string ret = msparserPINVOKE.ms_user_getStringParam(swigCPtr, name);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }


        public bool clearParam(string name) {
            bool ret = msparserPINVOKE.ms_user_clearParam(swigCPtr, name);
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
            return ret;
        }


        /// <summary>
        /// Implicitly numbered from 0, so USERID_SECURITY_DISABLED is 0, USERID_ADMINISTRATOR is 2
        /// and USERID_LAST is 7, one past USERID_INTEGRA_SYSTEM; inserting or reordering members
        /// shifts these values.
        /// </summary>
        public enum systemids {
            USERID_SECURITY_DISABLED,
            USERID_GUEST,
            USERID_ADMINISTRATOR,
            USERID_CMDLINE,
            USERID_DAEMON,
            USERID_PUBLIC_SEARCHES,
            USERID_INTEGRA_SYSTEM,
            USERID_LAST
        };

        /// <summary>
        /// Numbered 0 to 6 in declaration order; these are the values that setUserType and the full
        /// constructor send as ints.
        /// </summary>
        public enum usertype {
            USER_SECURITY_DISABLED,
            USER_NORMAL,
            USER_INTEGRA,
            USER_COMPUTER_NAME,
            USER_IP_ADDRESS,
            USER_AGENT_STRING,
            USER_WEBAUTH
        };

    }
}

/*
 * Holds one native point made of a retention time, a scan id and an intensity. The public
 * constructors create and own the native object; the internal constructor can also wrap one it
 * does not own. Release is handled directly through IDisposable with a finalizer, and the getters
 * and setters forward to msparserPINVOKE.
 */
namespace quasanix.msparser
{
    using System;
    using System.Runtime.InteropServices;

    public class ms_xic_point : IDisposable
    {
        /// <summary>
        /// Native pointer; set to zero once disposed.
        /// </summary>
        private HandleRef swigCPtr;
        /// <summary>
        /// True when this wrapper must delete the native object; swigRelease clears it to hand
        /// ownership away.
        /// </summary>
        protected bool swigCMemOwn;

        internal ms_xic_point(IntPtr cPtr, bool cMemoryOwn)
        {
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new HandleRef(this, cPtr);
        }

        internal static HandleRef getCPtr(ms_xic_point obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            else return obj.swigCPtr;
        }

        internal static HandleRef swigRelease(ms_xic_point obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            // Ownership can be released only once, since the flag is cleared just below.
            if (!obj.swigCMemOwn) throw new ApplicationException("Cannot release ownership as memory is not owned");
            HandleRef ptr = obj.swigCPtr;
            obj.swigCMemOwn = false;
            obj.Dispose();
            return ptr;
        }

        /// <summary>
        /// Runs only if Dispose was never called and passes false, so only native memory is
        /// released here.
        /// </summary>
        ~ms_xic_point()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            // After an explicit Dispose has freed the native object, the finalizer has nothing
            // left to do.
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            lock (this)
            {
                // A zero handle means this wrapper was already disposed or released, so a repeated
                // call does nothing.
                if (swigCPtr.Handle != IntPtr.Zero)
                {
                    if (swigCMemOwn)
                    {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_xic_point(swigCPtr);
                    }
                    swigCPtr = new HandleRef(null, IntPtr.Zero);
                }
            }
        }

        public ms_xic_point() : this(msparserPINVOKE.new_ms_xic_point__SWIG_0(), true)
        {
        }

        /// <summary>
        /// Arguments are forwarded in the order rt, scanId, intensity, matching the three getters.
        /// </summary>
        public ms_xic_point(double rt, int scanId, double intensity) : this(msparserPINVOKE.new_ms_xic_point__SWIG_1(rt, scanId, intensity), true)
        {
        }

        public double getRt()
        {
            double ret = msparserPINVOKE.ms_xic_point_getRt(swigCPtr);
            return ret;
        }

        public int getScanId()
        {
            int ret = msparserPINVOKE.ms_xic_point_getScanId(swigCPtr);
            return ret;
        }

        public double getIntensity()
        {
            double ret = msparserPINVOKE.ms_xic_point_getIntensity(swigCPtr);
            return ret;
        }

        public void setRt(double rt)
        {
            msparserPINVOKE.ms_xic_point_setRt(swigCPtr, rt);
        }

        public void setScanId(int scanId)
        {
            msparserPINVOKE.ms_xic_point_setScanId(swigCPtr, scanId);
        }

        public void setIntensity(double intensity)
        {
            msparserPINVOKE.ms_xic_point_setIntensity(swigCPtr, intensity);
        }
    }
}

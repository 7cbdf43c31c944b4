/*
 * Wraps one native extracted-ion-chromatogram object as a managed class. Every getter and setter
 * passes the stored pointer to a matching msparserPINVOKE entry point, so the data lives on the
 * native side and this class keeps only the pointer. The internal constructor hands an upcast
 * pointer to the ms_handle base and keeps the raw pointer here. The inherited swigCMemOwn flag
 * decides whether Dispose deletes the native object. Peak, region and overall bounds each exist as
 * a point index, a scan id and a retention time, with separate setters, and nothing in this class
 * keeps the three forms in step.
 */
namespace quasanix.msparser
{
    using System;
    using System.Runtime.InteropServices;

    public class ms_xic : ms_handle
    {
        /// <summary>
        /// The pointer typed as this class, as opposed to the upcast pointer held by the base;
        /// Dispose resets it to IntPtr.Zero.
        /// </summary>
        private HandleRef swigCPtr;
        /// <summary>
        /// The base gets the pointer converted by ms_xic_SWIGUpcast while this class keeps the
        /// original; cMemoryOwn true means Dispose will delete the native object.
        /// </summary>
        internal ms_xic(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_xic_SWIGUpcast(cPtr), cMemoryOwn)
        {
            swigCPtr = new HandleRef(this, cPtr);
        }

        internal static HandleRef getCPtr(ms_xic obj)
        {
            // A null wrapper maps to a zero handle, so a native call receives a null pointer
            // instead of this method throwing a NullReferenceException.
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            else return obj.swigCPtr;
        }

        internal static HandleRef swigRelease(ms_xic obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            // Ownership can only be handed over once, because the flag is cleared below and a
            // second call on the same object throws here.
            if (!obj.swigCMemOwn) throw new ApplicationException("Cannot release ownership as memory is not owned");
            // Captured before Dispose, since Dispose replaces swigCPtr with a zero handle.
            HandleRef ptr = obj.swigCPtr;
            // Clearing the flag first makes the following Dispose zero the handle without deleting
            // the native object, which now belongs to whoever receives the returned pointer.
            obj.swigCMemOwn = false;
            obj.Dispose();
            return ptr;
        }

        protected override void Dispose(bool disposing)
        {
            // Serialises concurrent Dispose calls on the same instance, so the native delete
            // cannot run twice.
            lock (this)
            {
                if (swigCPtr.Handle != IntPtr.Zero)
                {
                    if (swigCMemOwn)
                    {
                        // Cleared before the delete call, so a repeated Dispose sees an unowned
                        // object and skips the delete.
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_xic(swigCPtr);
                    }
                    swigCPtr = new HandleRef(null, IntPtr.Zero);
                }
                // Runs even when this level's handle was already zero, so the base can release its
                // own upcast handle.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Values cross the native boundary as plain ints through casts in getPeakState and
        /// setPeakState, so these numbers must match the native side. An int with no member here,
        /// such as 2, still casts without error.
        /// </summary>
        public enum peakState {
            PEAK_STATE_UNKNOWN = 0,
            PEAK_STATE_OK = 1,
            PEAK_STATE_DISCARD = 3
        }
    

   
  public static string getXmlCode(ms_xic.peakState code) {
    string ret = msparserPINVOKE.ms_xic_getXmlCode((int)code);
    return ret;
  }

  /// <summary>
  /// The native call runs first and its int result is cast; if the native side recorded an error,
  /// the pending exception is thrown and the cast value is discarded.
  /// </summary>
  public static ms_xic.peakState getCodeFromXml(string text) {
    ms_xic.peakState ret = (ms_xic.peakState)msparserPINVOKE.ms_xic_getCodeFromXml(text);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public ms_xic() : this(msparserPINVOKE.new_ms_xic__SWIG_0(), true) {
  }

  /// <summary>
  /// The body is passed as its raw pointer; any error the native constructor records is rethrown
  /// once construction returns.
  /// </summary>
  public ms_xic(SWIGTYPE_p_quasanix__ms_xic_body body) : this(msparserPINVOKE.new_ms_xic__SWIG_1(SWIGTYPE_p_quasanix__ms_xic_body.getCPtr(body)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_xic_defaultValues(swigCPtr);
  }

  /// <summary>
  /// A null src becomes a zero pointer through getCPtr. Unlike the constructors, no
  /// pending-exception check follows.
  /// </summary>
  public void copyFrom(ms_xic src) {
    msparserPINVOKE.ms_xic_copyFrom(swigCPtr, ms_xic.getCPtr(src));
  }

  public ms_xic.peakState getPeakState() {
    ms_xic.peakState ret = (ms_xic.peakState)msparserPINVOKE.ms_xic_getPeakState(swigCPtr);
    return ret;
  }

  public bool hasIndexes() {
    bool ret = msparserPINVOKE.ms_xic_hasIndexes(swigCPtr);
    return ret;
  }

  public int getPeakStartIndex() {
    int ret = msparserPINVOKE.ms_xic_getPeakStartIndex(swigCPtr);
    return ret;
  }

  public int getPeakEndIndex() {
    int ret = msparserPINVOKE.ms_xic_getPeakEndIndex(swigCPtr);
    return ret;
  }

  public int getRegionStartIndex() {
    int ret = msparserPINVOKE.ms_xic_getRegionStartIndex(swigCPtr);
    return ret;
  }

  public int getRegionEndIndex() {
    int ret = msparserPINVOKE.ms_xic_getRegionEndIndex(swigCPtr);
    return ret;
  }

  public int getStartIndex() {
    int ret = msparserPINVOKE.ms_xic_getStartIndex(swigCPtr);
    return ret;
  }

  public int getEndIndex() {
    int ret = msparserPINVOKE.ms_xic_getEndIndex(swigCPtr);
    return ret;
  }

  public int getPeakStartScanId() {
    int ret = msparserPINVOKE.ms_xic_getPeakStartScanId(swigCPtr);
    return ret;
  }

  public int getPeakEndScanId() {
    int ret = msparserPINVOKE.ms_xic_getPeakEndScanId(swigCPtr);
    return ret;
  }

  public int getRegionStartScanId() {
    int ret = msparserPINVOKE.ms_xic_getRegionStartScanId(swigCPtr);
    return ret;
  }

  public int getRegionEndScanId() {
    int ret = msparserPINVOKE.ms_xic_getRegionEndScanId(swigCPtr);
    return ret;
  }

  public int getStartScanId() {
    int ret = msparserPINVOKE.ms_xic_getStartScanId(swigCPtr);
    return ret;
  }

  public int getEndScanId() {
    int ret = msparserPINVOKE.ms_xic_getEndScanId(swigCPtr);
    return ret;
  }

  public bool getUseTimeShift() {
    bool ret = msparserPINVOKE.ms_xic_getUseTimeShift(swigCPtr);
    return ret;
  }

  public double getElutionTimeShift() {
    double ret = msparserPINVOKE.ms_xic_getElutionTimeShift(swigCPtr);
    return ret;
  }

  public double getRtPeakStart() {
    double ret = msparserPINVOKE.ms_xic_getRtPeakStart(swigCPtr);
    return ret;
  }

  public double getRtPeakEnd() {
    double ret = msparserPINVOKE.ms_xic_getRtPeakEnd(swigCPtr);
    return ret;
  }

  public double getRtRegionStart() {
    double ret = msparserPINVOKE.ms_xic_getRtRegionStart(swigCPtr);
    return ret;
  }

  public double getRtRegionEnd() {
    double ret = msparserPINVOKE.ms_xic_getRtRegionEnd(swigCPtr);
    return ret;
  }

  public int getNumPoints() {
    int ret = msparserPINVOKE.ms_xic_getNumPoints(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Reads one point through out parameters (a double, an int, then a double). The index is passed
  /// unchecked, and no pending-exception check happens here.
  /// </summary>
  public void getPoint(int index, out double OUTPUT, out int arg2, out double arg3) {
    msparserPINVOKE.ms_xic_getPoint(swigCPtr, index, out OUTPUT, out arg2, out arg3);
  }

  public void setPeakStartIndex(int value) {
    msparserPINVOKE.ms_xic_setPeakStartIndex(swigCPtr, value);
  }

  public void setPeakEndIndex(int value) {
    msparserPINVOKE.ms_xic_setPeakEndIndex(swigCPtr, value);
  }

  public void setRegionStartIndex(int value) {
    msparserPINVOKE.ms_xic_setRegionStartIndex(swigCPtr, value);
  }

  public void setRegionEndIndex(int value) {
    msparserPINVOKE.ms_xic_setRegionEndIndex(swigCPtr, value);
  }

  public void setStartIndex(int value) {
    msparserPINVOKE.ms_xic_setStartIndex(swigCPtr, value);
  }

  public void setEndIndex(int value) {
    msparserPINVOKE.ms_xic_setEndIndex(swigCPtr, value);
  }

  public void setPeakStartScanId(int value) {
    msparserPINVOKE.ms_xic_setPeakStartScanId(swigCPtr, value);
  }

  public void setPeakEndScanId(int scanId) {
    msparserPINVOKE.ms_xic_setPeakEndScanId(swigCPtr, scanId);
  }

  public void setRegionStartScanId(int scanId) {
    msparserPINVOKE.ms_xic_setRegionStartScanId(swigCPtr, scanId);
  }

  public void setRegionEndScanId(int scanId) {
    msparserPINVOKE.ms_xic_setRegionEndScanId(swigCPtr, scanId);
  }

  public void setStartScanId(int scanId) {
    msparserPINVOKE.ms_xic_setStartScanId(swigCPtr, scanId);
  }

  public void setEndScanId(int scanId) {
    msparserPINVOKE.ms_xic_setEndScanId(swigCPtr, scanId);
  }

  public void setRtPeakStart(double value) {
    msparserPINVOKE.ms_xic_setRtPeakStart(swigCPtr, value);
  }

  public void setRtPeakEnd(double value) {
    msparserPINVOKE.ms_xic_setRtPeakEnd(swigCPtr, value);
  }

  public void setRtRegionStart(double value) {
    msparserPINVOKE.ms_xic_setRtRegionStart(swigCPtr, value);
  }

  public void setRtRegionEnd(double value) {
    msparserPINVOKE.ms_xic_setRtRegionEnd(swigCPtr, value);
  }

  /// <summary>
  /// Only sets the flag; the shift amount is stored separately through setElutionTimeShift.
  /// </summary>
  public void setUseTimeShift(bool value) {
    msparserPINVOKE.ms_xic_setUseTimeShift(swigCPtr, value);
  }

  public void setElutionTimeShift(double value) {
    msparserPINVOKE.ms_xic_setElutionTimeShift(swigCPtr, value);
  }

  /// <summary>
  /// Stored on the native side as the enum's integer value, for example PEAK_STATE_DISCARD as 3.
  /// </summary>
  public void setPeakState(ms_xic.peakState value) {
    msparserPINVOKE.ms_xic_setPeakState(swigCPtr, (int)value);
  }
}
}

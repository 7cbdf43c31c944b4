/*
 * Wraps one native query read from a result file and exposes its values through thin getters that
 * pass swigCPtr to msparserPINVOKE and return what comes back. Only the public constructor,
 * splitIT_MODS and the vector-filling overloads check for a pending native exception and rethrow
 * it in C#. Overloads without an argument call their own native entry points, so any default is
 * applied on the native side. Ownership and disposal follow the pattern shared by the other
 * wrappers.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_inputquery : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_inputquery(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper yields a zero handle, which is what reaches native code when null is passed
  /// where a wrapper is expected.
  /// </summary>
  internal static HandleRef getCPtr(ms_inputquery obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_inputquery obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  ~ms_inputquery() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_inputquery(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Passes the result file's handle and the query number to the native constructor. If that
  /// constructor raises an error, it is stored as pending and thrown here after the wrapper is
  /// built.
  /// </summary>
  public ms_inputquery(ms_mascotresfilebase resfile, int q) : this(msparserPINVOKE.new_ms_inputquery(ms_mascotresfilebase.getCPtr(resfile), q), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }


  public int getQueryNumber() {
    int ret = msparserPINVOKE.ms_inputquery_getQueryNumber(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Static, so it needs no query. The returned VectorString owns its native vector and frees it
  /// when disposed.
  /// </summary>
  public static VectorString splitIT_MODS(string itmods) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_inputquery_splitIT_MODS(itmods), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }


  public string getStringTitle(bool unescaped) {
    string ret = msparserPINVOKE.ms_inputquery_getStringTitle(swigCPtr, unescaped);
    return ret;
  }

  public string getCharge() {
    string ret = msparserPINVOKE.ms_inputquery_getCharge(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Both results come back through out parameters, and the bool is the native return value. The
  /// second overload fills only the int.
  /// </summary>
  public bool getAverageCharge(out int OUTPUT, out double arg1) {
    bool ret = msparserPINVOKE.ms_inputquery_getAverageCharge__SWIG_0(swigCPtr, out OUTPUT, out arg1);
    return ret;
  }

  public bool getAverageCharge(out int OUTPUT) {
    bool ret = msparserPINVOKE.ms_inputquery_getAverageCharge__SWIG_1(swigCPtr, out OUTPUT);
    return ret;
  }

  public string getSeq(int seq_no) {
    string ret = msparserPINVOKE.ms_inputquery_getSeq(swigCPtr, seq_no);
    return ret;
  }

  public string getComp(int comp_no) {
    string ret = msparserPINVOKE.ms_inputquery_getComp(swigCPtr, comp_no);
    return ret;
  }

  public string getTag(int tag_no) {
    string ret = msparserPINVOKE.ms_inputquery_getTag(swigCPtr, tag_no);
    return ret;
  }

  public double getMassMin() {
    double ret = msparserPINVOKE.ms_inputquery_getMassMin(swigCPtr);
    return ret;
  }

  public double getMassMax() {
    double ret = msparserPINVOKE.ms_inputquery_getMassMax(swigCPtr);
    return ret;
  }

  public double getIonMobility() {
    double ret = msparserPINVOKE.ms_inputquery_getIonMobility(swigCPtr);
    return ret;
  }

  public int getNumVals() {
    int ret = msparserPINVOKE.ms_inputquery_getNumVals(swigCPtr);
    return ret;
  }

  public int getNumUsed() {
    int ret = msparserPINVOKE.ms_inputquery_getNumUsed(swigCPtr);
    return ret;
  }

  public string getStringIons1(bool includeCharges) {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons1__SWIG_0(swigCPtr, includeCharges);
    return ret;
  }

  /// <summary>
  /// No argument is passed here; the native overload decides whether charges are included.
  /// </summary>
  public string getStringIons1() {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons1__SWIG_1(swigCPtr);
    return ret;
  }

  public string getStringIons2(bool includeCharges) {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons2__SWIG_0(swigCPtr, includeCharges);
    return ret;
  }

  public string getStringIons2() {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons2__SWIG_1(swigCPtr);
    return ret;
  }

  public string getStringIons3(bool includeCharges) {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons3__SWIG_0(swigCPtr, includeCharges);
    return ret;
  }

  public string getStringIons3() {
    string ret = msparserPINVOKE.ms_inputquery_getStringIons3__SWIG_1(swigCPtr);
    return ret;
  }

  public double getIntMax() {
    double ret = msparserPINVOKE.ms_inputquery_getIntMax(swigCPtr);
    return ret;
  }

  public double getIntMin() {
    double ret = msparserPINVOKE.ms_inputquery_getIntMin(swigCPtr);
    return ret;
  }


  /// <summary>
  /// The returned wrapper is constructed as owner of the native vector, so disposing it frees that
  /// vector independently of this query.
  /// </summary>
  public SWIGTYPE_p_std__vectorT_std__pairT_double_double_t_t getPeakList(int ions) {
    SWIGTYPE_p_std__vectorT_std__pairT_double_double_t_t ret = new SWIGTYPE_p_std__vectorT_std__pairT_double_double_t_t(msparserPINVOKE.ms_inputquery_getPeakList(swigCPtr, ions), true);
    return ret;
  }


  /// <summary>
  /// Both indices go to native code unchanged, with no range check on the C# side.
  /// </summary>
  public double getPeakMass(int ions, int peakNo) {
    double ret = msparserPINVOKE.ms_inputquery_getPeakMass(swigCPtr, ions, peakNo);
    return ret;
  }

  public double getPeakIntensity(int ions, int peakNo) {
    double ret = msparserPINVOKE.ms_inputquery_getPeakIntensity(swigCPtr, ions, peakNo);
    return ret;
  }

  public int getPeakCharge(int ions, int peakNo) {
    int ret = msparserPINVOKE.ms_inputquery_getPeakCharge(swigCPtr, ions, peakNo);
    return ret;
  }

  public int getNumberOfPeaks(int ions) {
    int ret = msparserPINVOKE.ms_inputquery_getNumberOfPeaks(swigCPtr, ions);
    return ret;
  }

  public double getTotalIonsIntensity() {
    double ret = msparserPINVOKE.ms_inputquery_getTotalIonsIntensity(swigCPtr);
    return ret;
  }

  public double getPepTol() {
    double ret = msparserPINVOKE.ms_inputquery_getPepTol(swigCPtr);
    return ret;
  }

  public string getPepTolUnits() {
    string ret = msparserPINVOKE.ms_inputquery_getPepTolUnits(swigCPtr);
    return ret;
  }

  public string getPepTolString() {
    string ret = msparserPINVOKE.ms_inputquery_getPepTolString(swigCPtr);
    return ret;
  }

  public string getINSTRUMENT(bool unescaped) {
    string ret = msparserPINVOKE.ms_inputquery_getINSTRUMENT__SWIG_0(swigCPtr, unescaped);
    return ret;
  }

  public string getINSTRUMENT() {
    string ret = msparserPINVOKE.ms_inputquery_getINSTRUMENT__SWIG_1(swigCPtr);
    return ret;
  }

  public string getRULES() {
    string ret = msparserPINVOKE.ms_inputquery_getRULES(swigCPtr);
    return ret;
  }

  public double getMinInternalMass() {
    double ret = msparserPINVOKE.ms_inputquery_getMinInternalMass(swigCPtr);
    return ret;
  }

  public double getMaxInternalMass() {
    double ret = msparserPINVOKE.ms_inputquery_getMaxInternalMass(swigCPtr);
    return ret;
  }

  public string getIT_MODS(bool unescaped) {
    string ret = msparserPINVOKE.ms_inputquery_getIT_MODS__SWIG_0(swigCPtr, unescaped);
    return ret;
  }

  public string getIT_MODS() {
    string ret = msparserPINVOKE.ms_inputquery_getIT_MODS__SWIG_1(swigCPtr);
    return ret;
  }

  public int getNumberOfLocalVarMods() {
    int ret = msparserPINVOKE.ms_inputquery_getNumberOfLocalVarMods(swigCPtr);
    return ret;
  }

  public string getLocalVarModName(int num) {
    string ret = msparserPINVOKE.ms_inputquery_getLocalVarModName(swigCPtr, num);
    return ret;
  }


  public string getScanNumbers(int rawFileIdx) {
    string ret = msparserPINVOKE.ms_inputquery_getScanNumbers__SWIG_0(swigCPtr, rawFileIdx);
    return ret;
  }

  public string getScanNumbers() {
    string ret = msparserPINVOKE.ms_inputquery_getScanNumbers__SWIG_1(swigCPtr);
    return ret;
  }


  /// <summary>
  /// Fills the caller's vectors in place through their handles, and any native error is rethrown
  /// after the call.
  /// </summary>
  public void getScanNumbers(vectori index, VectorString scans) {
    msparserPINVOKE.ms_inputquery_getScanNumbers__SWIG_2(swigCPtr, vectori.getCPtr(index), VectorString.getCPtr(scans));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }


  public string getRawScans(int rawFileIdx) {
    string ret = msparserPINVOKE.ms_inputquery_getRawScans__SWIG_0(swigCPtr, rawFileIdx);
    return ret;
  }

  public string getRawScans() {
    string ret = msparserPINVOKE.ms_inputquery_getRawScans__SWIG_1(swigCPtr);
    return ret;
  }


  /// <summary>
  /// Same in-place filling as the vector overload of getScanNumbers, with a pending-exception check
  /// afterwards.
  /// </summary>
  public void getRawScans(vectori index, VectorString rawscans) {
    msparserPINVOKE.ms_inputquery_getRawScans__SWIG_2(swigCPtr, vectori.getCPtr(index), VectorString.getCPtr(rawscans));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string getRetentionTimes(int rawFileIdx) {
    string ret = msparserPINVOKE.ms_inputquery_getRetentionTimes__SWIG_0(swigCPtr, rawFileIdx);
    return ret;
  }

  public string getRetentionTimes() {
    string ret = msparserPINVOKE.ms_inputquery_getRetentionTimes__SWIG_1(swigCPtr);
    return ret;
  }


  /// <summary>
  /// Same in-place filling as the vector overload of getScanNumbers, with a pending-exception check
  /// afterwards.
  /// </summary>
  public void getRetentionTimes(vectori index, VectorString times) {
    msparserPINVOKE.ms_inputquery_getRetentionTimes__SWIG_2(swigCPtr, vectori.getCPtr(index), VectorString.getCPtr(times));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }


  public string getRawfile() {
    string ret = msparserPINVOKE.ms_inputquery_getRawfile(swigCPtr);
    return ret;
  }

  public string getLocus() {
    string ret = msparserPINVOKE.ms_inputquery_getLocus(swigCPtr);
    return ret;
  }

  public int getIndex() {
    int ret = msparserPINVOKE.ms_inputquery_getIndex(swigCPtr);
    return ret;
  }

  public bool hasINTERNALS() {
    bool ret = msparserPINVOKE.ms_inputquery_hasINTERNALS(swigCPtr);
    return ret;
  }

}

}

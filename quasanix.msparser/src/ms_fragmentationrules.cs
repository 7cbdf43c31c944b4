/*
 * Wraps a native set of fragmentation rules that derives from ms_customproperty. This class keeps
 * its own handle for rule-specific calls, while the base class holds the upcast handle. Instance
 * methods read or change which ion series and charge states are enabled and the internal-fragment
 * mass range. Static methods describe a series from its int number without needing an instance.
 * Disposal deletes the derived native object once if owned, then runs the base class disposal.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

public class ms_fragmentationrules : ms_customproperty {
  /// <summary>
  /// Handle to the derived native object. The base wrapper holds the upcast pointer to the same
  /// object, which its own methods use.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The raw pointer is converted by ms_fragmentationrules_SWIGUpcast before it reaches the base
  /// constructor. Ownership goes to the inherited flag, which this class reads and clears as
  /// swigCMemOwn.
  /// </summary>
  internal ms_fragmentationrules(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_fragmentationrules_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_fragmentationrules obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// This is the same ownership hand-off as in the other wrappers, except that the flag cleared is
  /// the inherited one, so the following Dispose only zeroes handles.
  /// </summary>
  internal static HandleRef swigRelease(ms_fragmentationrules obj) {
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

  /// <summary>
  /// Inside one lock, this deletes through the derived native destructor if owned, clearing the
  /// inherited flag first. It then zeroes this handle and calls base.Dispose.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fragmentationrules(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Series numbers are passed as plain ints to isSeriesUsed, setSeriesUsed and the static series
  /// lookups. The values are not contiguous: no member has the value 19 or 20. Code that steps
  /// through ints therefore cannot assume each int is a member.
  /// </summary>
  public enum FRAG_SERIES_TYPE {
    FRAG_IMMONIUM = 4,
    FRAG_A_SERIES = 5,
    FRAG_A_MINUS_NH3 = 6,
    FRAG_A_MINUS_H2O = 7,
    FRAG_B_SERIES = 8,
    FRAG_B_MINUS_NH3 = 9,
    FRAG_B_MINUS_H2O = 10,
    FRAG_C_SERIES = 11,
    FRAG_X_SERIES = 12,
    FRAG_Y_SERIES = 13,
    FRAG_Y_MINUS_NH3 = 14,
    FRAG_Y_MINUS_H2O = 15,
    FRAG_Z_SERIES = 16,
    FRAG_INTERNAL_YB = 17,
    FRAG_INTERNAL_YA = 18,
    FRAG_Z_PLUS_1 = 21,
    FRAG_D_SERIES = 22,
    FRAG_V_SERIES = 23,
    FRAG_W_SERIES = 24,
    FRAG_Z_PLUS_2 = 25,
  }

  public ms_fragmentationrules() : this(msparserPINVOKE.new_ms_fragmentationrules__SWIG_0(), true) {
  }

  /// <summary>
  /// The new native copy of src is owned here. A null src becomes a null pointer, and a native
  /// exception raised during the copy is rethrown.
  /// </summary>
  public ms_fragmentationrules(ms_fragmentationrules src) : this(msparserPINVOKE.new_ms_fragmentationrules__SWIG_1(ms_fragmentationrules.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_fragmentationrules_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Copies right's rules into this object's existing native object.
  /// </summary>
  public void copyFrom(ms_fragmentationrules right) {
    msparserPINVOKE.ms_fragmentationrules_copyFrom(swigCPtr, ms_fragmentationrules.getCPtr(right));
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_fragmentationrules_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string title) {
    msparserPINVOKE.ms_fragmentationrules_setTitle(swigCPtr, title);
  }

  /// <summary>
  /// The bounds come from native code, not from FRAG_SERIES_TYPE. getFirstSerie and getLastSerie
  /// are separate native entry points alongside these two.
  /// </summary>
  public static int getFirstSeries() {
    int ret = msparserPINVOKE.ms_fragmentationrules_getFirstSeries();
    return ret;
  }

  public static int getFirstSerie() {
    int ret = msparserPINVOKE.ms_fragmentationrules_getFirstSerie();
    return ret;
  }

  public static int getLastSeries() {
    int ret = msparserPINVOKE.ms_fragmentationrules_getLastSeries();
    return ret;
  }

  public static int getLastSerie() {
    int ret = msparserPINVOKE.ms_fragmentationrules_getLastSerie();
    return ret;
  }

  /// <summary>
  /// There are three independent charge flags, each with its own getter and setter.
  /// </summary>
  public bool isSinglyCharged() {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isSinglyCharged(swigCPtr);
    return ret;
  }

  public void setSinglyCharged(bool value) {
    msparserPINVOKE.ms_fragmentationrules_setSinglyCharged(swigCPtr, value);
  }

  public bool isCharged2Plus() {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isCharged2Plus(swigCPtr);
    return ret;
  }

  public void setCharged2Plus(bool value) {
    msparserPINVOKE.ms_fragmentationrules_setCharged2Plus(swigCPtr, value);
  }

  public bool isCharged3Plus() {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isCharged3Plus(swigCPtr);
    return ret;
  }

  public void setCharged3Plus(bool value) {
    msparserPINVOKE.ms_fragmentationrules_setCharged3Plus(swigCPtr, value);
  }

  public bool isSeriesUsed(int series) {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isSeriesUsed(swigCPtr, series);
    return ret;
  }

  public void clearSeries() {
    msparserPINVOKE.ms_fragmentationrules_clearSeries(swigCPtr);
  }

  public void setSeriesUsed(int series, bool val) {
    msparserPINVOKE.ms_fragmentationrules_setSeriesUsed(swigCPtr, series, val);
  }

  public bool isValid() {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isValid(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A null err_ becomes a null pointer. tryToFix is forwarded unchanged, and the bool result comes
  /// straight from the native check.
  /// </summary>
  public bool verifyRule(ms_errs err_, bool tryToFix) {
    bool ret = msparserPINVOKE.ms_fragmentationrules_verifyRule(swigCPtr, ms_errs.getCPtr(err_), tryToFix);
    return ret;
  }

  public static string getSeriesDescription(int series) {
    string ret = msparserPINVOKE.ms_fragmentationrules_getSeriesDescription(series);
    return ret;
  }

  public double getMinInternalMass() {
    double ret = msparserPINVOKE.ms_fragmentationrules_getMinInternalMass(swigCPtr);
    return ret;
  }

  public void setMinInternalMass(double mass) {
    msparserPINVOKE.ms_fragmentationrules_setMinInternalMass(swigCPtr, mass);
  }

  public double getMaxInternalMass() {
    double ret = msparserPINVOKE.ms_fragmentationrules_getMaxInternalMass(swigCPtr);
    return ret;
  }

  public void setMaxInternalMass(double mass) {
    msparserPINVOKE.ms_fragmentationrules_setMaxInternalMass(swigCPtr, mass);
  }

  /// <summary>
  /// Needs no instance: the lookup depends only on the series number.
  /// </summary>
  public static string getSeriesName(int series) {
    string ret = msparserPINVOKE.ms_fragmentationrules_getSeriesName(series);
    return ret;
  }

  public static bool isBackboneSeries(int series) {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isBackboneSeries(series);
    return ret;
  }

  public static bool isNeutralLossSeries(int series) {
    bool ret = msparserPINVOKE.ms_fragmentationrules_isNeutralLossSeries(series);
    return ret;
  }

  /// <summary>
  /// Unlike the static series queries, this needs an instance, and it also takes a series number.
  /// </summary>
  public bool anyNLseriesUsed(int series) {
    bool ret = msparserPINVOKE.ms_fragmentationrules_anyNLseriesUsed(swigCPtr, series);
    return ret;
  }

  public static int getTotalSeriesOutput() {
    int ret = msparserPINVOKE.ms_fragmentationrules_getTotalSeriesOutput();
    return ret;
  }

}

}

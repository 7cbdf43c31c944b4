/*
 * Declares the native entry points behind the quantitation wrapper classes, and the machinery that
 * carries errors from native code back to managed callers. Each extern binds by EntryPoint to a
 * CSharp_-prefixed export of the msparser library, with the wrapper's handle as the first argument
 * where there is one. Errors travel in a fixed order: native code invokes the registered callback,
 * the callback stores an exception for the current thread, and wrappers that test Pending after a
 * call then Retrieve and throw it. Registration happens when the static swigExceptionHelper field
 * is initialised.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

partial class msparserPINVOKE {
  /// <summary>
  /// Registers the managed error callback with the native library from its static constructor. That
  /// constructor runs when the swigExceptionHelper field below creates an instance.
  /// </summary>
  class SWIGExceptionHelper {
    /// <summary>
    /// Signature of the callback that native code calls with an error message; the delegate is
    /// marshaled to native code as a function pointer.
    /// </summary>
    public delegate void SWIGDelegate(string message);
    /// <summary>
    /// Kept in a static field so the delegate stays reachable. Native code holds only a function
    /// pointer, and a collected delegate would leave that pointer invalid.
    /// </summary>
    static SWIGDelegate applicationDelegate = new SWIGDelegate(SetPendingApplicationException);

    /// <summary>
    /// Chains errors. Retrieve first takes and clears any exception already pending on this thread,
    /// and that exception becomes the inner exception, so Set never meets a leftover. Example: with
    /// A pending and count 1, message m gives Retrieve (count 0), then Set of
    /// ApplicationException(m, A) (count 1).
    /// </summary>
    static void SetPendingApplicationException(string message) {
      SWIGPendingException.Set(new System.ApplicationException(message, SWIGPendingException.Retrieve()));
    }
    /// <summary>
    /// Runs once per process before this type is first used, passing the static delegate kept alive
    /// above.
    /// </summary>
    static SWIGExceptionHelper() {
      SWIG_CSharpSetExceptionCallbacks(applicationDelegate);    }

    /// <summary>
    /// Registration export. Unlike the other imports, it names StdCall explicitly.
    /// </summary>
    [DllImport("msparser", EntryPoint="SWIGRegisterExceptionCallbacks_msparser_wrapper", CallingConvention = CallingConvention.StdCall)]
    public static extern void SWIG_CSharpSetExceptionCallbacks(SWIGDelegate applicationDelegate);
  }

  /// <summary>
  /// Initialising this field triggers SWIGExceptionHelper's static constructor as part of
  /// msparserPINVOKE's type initialisation, which is what registers the callback.
  /// </summary>
  static SWIGExceptionHelper swigExceptionHelper = new SWIGExceptionHelper();

  /// <summary>
  /// Holds at most one exception per thread, waiting to be thrown by managed code after a native
  /// call returns.
  /// </summary>
  public class SWIGPendingException {
    /// <summary>
    /// ThreadStatic gives each thread its own slot, so an error raised during one thread's native
    /// call is never thrown on another.
    /// </summary>
    [ThreadStatic]
    private static System.Exception pendingException = null;
    /// <summary>
    /// Process-wide count of stored exceptions, changed only under the type lock. When it is zero,
    /// Pending and Retrieve skip the thread-local read.
    /// </summary>
    private static int numExceptionsPending = 0;

    /// <summary>
    /// True only when the count is positive and this thread's own slot is set. Example: thread A
    /// stores an exception, making the count 1, but thread B's Pending still returns false because
    /// B's slot is null.
    /// </summary>
    public static bool Pending {
      get {
        bool pending = false;
        if (numExceptionsPending > 0)
          if (pendingException != null)
            pending = true;
        return pending;
      } 
    }

    /// <summary>
    /// Refuses to overwrite. If this thread already holds an exception, a FATAL
    /// ApplicationException is thrown with the old text and e as inner, and e is not stored.
    /// Otherwise e is stored and the count goes up by one.
    /// </summary>
    public static void Set(System.Exception e) {
      if (pendingException != null)
        throw new System.ApplicationException("FATAL: An earlier pending exception from unmanaged code was missed and thus not thrown (" + pendingException.ToString() + ")", e);
      pendingException = e;
      lock(typeof(SWIGPendingException)) {
        numExceptionsPending++;
      }
    }

    /// <summary>
    /// Returns null when nothing is pending for this thread. Otherwise it returns the stored
    /// exception, clears the slot and lowers the count, so each stored exception is handed out
    /// once. Wrappers call it only after Pending is true, and SetPendingApplicationException uses
    /// its null result as "no inner exception".
    /// </summary>
    public static System.Exception Retrieve() {
      System.Exception e = null;
      if (numExceptionsPending > 0) {
        if (pendingException != null) {
          e = pendingException;
          pendingException = null;
          lock(typeof(SWIGPendingException)) {
            numExceptionsPending--;
          }
        }
      }
      return e;
    }
  }


  /// <summary>
  /// Creation export with no argument, used by the default constructor; the returned raw pointer is
  /// then owned by the wrapper.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_quality__SWIG_0")]
  public static extern IntPtr new_ms_quant_quality__SWIG_0();

  /// <summary>
  /// Copy creation export; jarg1 is the source handle, zero when the managed source was null.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_quality__SWIG_1")]
  public static extern IntPtr new_ms_quant_quality__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// Frees the native object. The wrapper calls it only from Dispose while swigCMemOwn is true.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_quant_quality")]
  public static extern void delete_ms_quant_quality(HandleRef jarg1);

  /// <summary>
  /// For defaultValues, copyFrom and the schema and validation exports, jarg1 is the object's own
  /// handle. Where present, jarg2 is the other object or the schema, zero when the managed argument
  /// was null.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_defaultValues")]
  public static extern void ms_quant_quality_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_copyFrom")]
  public static extern void ms_quant_quality_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// String results are converted to managed strings by the default marshaler, and the wrappers
  /// return them unchanged.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getSchemaType")]
  public static extern string ms_quant_quality_getSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_validateShallow")]
  public static extern string ms_quant_quality_validateShallow(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_validateDeep")]
  public static extern string ms_quant_quality_validateDeep(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Per-setting exports follow the have/get/set/drop/SchemaType pattern. bool parameters and
  /// results use the default four-byte Boolean marshaling, and MinPrecursorCharge is the only
  /// quality setting passed as int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveMinPrecursorCharge")]
  public static extern bool ms_quant_quality_haveMinPrecursorCharge(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getMinPrecursorCharge")]
  public static extern int ms_quant_quality_getMinPrecursorCharge(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setMinPrecursorCharge")]
  public static extern void ms_quant_quality_setMinPrecursorCharge(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropMinPrecursorCharge")]
  public static extern void ms_quant_quality_dropMinPrecursorCharge(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getMinPrecursorChargeSchemaType")]
  public static extern string ms_quant_quality_getMinPrecursorChargeSchemaType(HandleRef jarg1);

  /// <summary>
  /// Boolean settings are read through an is export rather than get.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveIsolatedPrecursor")]
  public static extern bool ms_quant_quality_haveIsolatedPrecursor(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_isIsolatedPrecursor")]
  public static extern bool ms_quant_quality_isIsolatedPrecursor(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setIsolatedPrecursor")]
  public static extern void ms_quant_quality_setIsolatedPrecursor(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropIsolatedPrecursor")]
  public static extern void ms_quant_quality_dropIsolatedPrecursor(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getIsolatedPrecursorSchemaType")]
  public static extern string ms_quant_quality_getIsolatedPrecursorSchemaType(HandleRef jarg1);

  /// <summary>
  /// String settings pass managed strings with default marshaling, so numeric thresholds reach
  /// native code as text.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveMinimumA1")]
  public static extern bool ms_quant_quality_haveMinimumA1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getMinimumA1")]
  public static extern string ms_quant_quality_getMinimumA1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setMinimumA1")]
  public static extern void ms_quant_quality_setMinimumA1(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropMinimumA1")]
  public static extern void ms_quant_quality_dropMinimumA1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getMinimumA1SchemaType")]
  public static extern string ms_quant_quality_getMinimumA1SchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_havePepThresholdType")]
  public static extern bool ms_quant_quality_havePepThresholdType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getPepThresholdType")]
  public static extern string ms_quant_quality_getPepThresholdType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setPepThresholdType")]
  public static extern void ms_quant_quality_setPepThresholdType(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropPepThresholdType")]
  public static extern void ms_quant_quality_dropPepThresholdType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getPepThresholdTypeSchemaType")]
  public static extern string ms_quant_quality_getPepThresholdTypeSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_havePepThresholdValue")]
  public static extern bool ms_quant_quality_havePepThresholdValue(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getPepThresholdValue")]
  public static extern string ms_quant_quality_getPepThresholdValue(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setPepThresholdValue")]
  public static extern void ms_quant_quality_setPepThresholdValue(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropPepThresholdValue")]
  public static extern void ms_quant_quality_dropPepThresholdValue(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getPepThresholdValueSchemaType")]
  public static extern string ms_quant_quality_getPepThresholdValueSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveUniquePepseq")]
  public static extern bool ms_quant_quality_haveUniquePepseq(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_isUniquePepseq")]
  public static extern bool ms_quant_quality_isUniquePepseq(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setUniquePepseq")]
  public static extern void ms_quant_quality_setUniquePepseq(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropUniquePepseq")]
  public static extern void ms_quant_quality_dropUniquePepseq(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getUniquePepseqSchemaType")]
  public static extern string ms_quant_quality_getUniquePepseqSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveIsolatedPrecursorThreshold")]
  public static extern bool ms_quant_quality_haveIsolatedPrecursorThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getIsolatedPrecursorThreshold")]
  public static extern string ms_quant_quality_getIsolatedPrecursorThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setIsolatedPrecursorThreshold")]
  public static extern void ms_quant_quality_setIsolatedPrecursorThreshold(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropIsolatedPrecursorThreshold")]
  public static extern void ms_quant_quality_dropIsolatedPrecursorThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getIsolatedPrecursorThresholdSchemaType")]
  public static extern string ms_quant_quality_getIsolatedPrecursorThresholdSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveTotalIntensity")]
  public static extern bool ms_quant_quality_haveTotalIntensity(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_isTotalIntensity")]
  public static extern bool ms_quant_quality_isTotalIntensity(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setTotalIntensity")]
  public static extern void ms_quant_quality_setTotalIntensity(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropTotalIntensity")]
  public static extern void ms_quant_quality_dropTotalIntensity(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getTotalIntensitySchemaType")]
  public static extern string ms_quant_quality_getTotalIntensitySchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_haveTotalIntensityThreshold")]
  public static extern bool ms_quant_quality_haveTotalIntensityThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getTotalIntensityThreshold")]
  public static extern string ms_quant_quality_getTotalIntensityThreshold(HandleRef jarg1);

  /// <summary>
  /// The wrapper for this export is the one quality setter followed by a Pending check, so an error
  /// reported through the callback during this call is thrown at once.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_setTotalIntensityThreshold")]
  public static extern void ms_quant_quality_setTotalIntensityThreshold(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_dropTotalIntensityThreshold")]
  public static extern void ms_quant_quality_dropTotalIntensityThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_getTotalIntensityThresholdSchemaType")]
  public static extern string ms_quant_quality_getTotalIntensityThresholdSchemaType(HandleRef jarg1);

  /// <summary>
  /// Ratio creation, copy and delete, used the same way as the quality exports.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_ratio__SWIG_0")]
  public static extern IntPtr new_ms_quant_ratio__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_ratio__SWIG_1")]
  public static extern IntPtr new_ms_quant_ratio__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_quant_ratio")]
  public static extern void delete_ms_quant_ratio(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_defaultValues")]
  public static extern void ms_quant_ratio_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_copyFrom")]
  public static extern void ms_quant_ratio_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getSchemaType")]
  public static extern string ms_quant_ratio_getSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_validateShallow")]
  public static extern string ms_quant_ratio_validateShallow(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_validateDeep")]
  public static extern string ms_quant_ratio_validateDeep(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Numerator list exports. jarg2 selects an item by int position or by string name, and jarg3 is
  /// the replacement or appended object's handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNumberOfNumerators")]
  public static extern int ms_quant_ratio_getNumberOfNumerators(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_clearNumerators")]
  public static extern void ms_quant_ratio_clearNumerators(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_appendNumerator")]
  public static extern void ms_quant_ratio_appendNumerator(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Lookups return a raw pointer into native data. The wrapper turns zero into null and wraps any
  /// other pointer without ownership.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNumeratorByNumber")]
  public static extern IntPtr ms_quant_ratio_getNumeratorByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNumeratorByName")]
  public static extern IntPtr ms_quant_ratio_getNumeratorByName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Update and delete report their outcome as a bool that the wrappers return directly.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_updateNumeratorByNumber")]
  public static extern bool ms_quant_ratio_updateNumeratorByNumber(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_updateNumeratorByName")]
  public static extern bool ms_quant_ratio_updateNumeratorByName(HandleRef jarg1, string jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_deleteNumeratorByNumber")]
  public static extern bool ms_quant_ratio_deleteNumeratorByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_deleteNumeratorByName")]
  public static extern bool ms_quant_ratio_deleteNumeratorByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNumeratorSchemaType")]
  public static extern string ms_quant_ratio_getNumeratorSchemaType(HandleRef jarg1);

  /// <summary>
  /// Denominator exports mirror the numerator ones and take the same ms_quant_numerator handle
  /// type.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNumberOfDenominators")]
  public static extern int ms_quant_ratio_getNumberOfDenominators(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_clearDenominators")]
  public static extern void ms_quant_ratio_clearDenominators(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_appendDenominator")]
  public static extern void ms_quant_ratio_appendDenominator(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getDenominatorByNumber")]
  public static extern IntPtr ms_quant_ratio_getDenominatorByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getDenominatorByName")]
  public static extern IntPtr ms_quant_ratio_getDenominatorByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_updateDenominatorByNumber")]
  public static extern bool ms_quant_ratio_updateDenominatorByNumber(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_updateDenominatorByName")]
  public static extern bool ms_quant_ratio_updateDenominatorByName(HandleRef jarg1, string jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_deleteDenominatorByNumber")]
  public static extern bool ms_quant_ratio_deleteDenominatorByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_deleteDenominatorByName")]
  public static extern bool ms_quant_ratio_deleteDenominatorByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getDenominatorSchemaType")]
  public static extern string ms_quant_ratio_getDenominatorSchemaType(HandleRef jarg1);

  /// <summary>
  /// Optional ratio name, exchanged as a string.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_haveName")]
  public static extern bool ms_quant_ratio_haveName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getName")]
  public static extern string ms_quant_ratio_getName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_setName")]
  public static extern void ms_quant_ratio_setName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_dropName")]
  public static extern void ms_quant_ratio_dropName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_getNameSchemaType")]
  public static extern string ms_quant_ratio_getNameSchemaType(HandleRef jarg1);

  /// <summary>
  /// Replicate creation, copy and delete.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_replicate__SWIG_0")]
  public static extern IntPtr new_ms_quant_replicate__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_replicate__SWIG_1")]
  public static extern IntPtr new_ms_quant_replicate__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_quant_replicate")]
  public static extern void delete_ms_quant_replicate(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_defaultValues")]
  public static extern void ms_quant_replicate_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_copyFrom")]
  public static extern void ms_quant_replicate_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_getSchemaType")]
  public static extern string ms_quant_replicate_getSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_validateShallow")]
  public static extern string ms_quant_replicate_validateShallow(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_validateDeep")]
  public static extern string ms_quant_replicate_validateDeep(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Single optional string setting of the replicate object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_haveTimeAlignmentAlgorithm")]
  public static extern bool ms_quant_replicate_haveTimeAlignmentAlgorithm(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_getTimeAlignmentAlgorithm")]
  public static extern string ms_quant_replicate_getTimeAlignmentAlgorithm(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_setTimeAlignmentAlgorithm")]
  public static extern void ms_quant_replicate_setTimeAlignmentAlgorithm(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_dropTimeAlignmentAlgorithm")]
  public static extern void ms_quant_replicate_dropTimeAlignmentAlgorithm(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_getTimeAlignmentAlgorithmSchemaType")]
  public static extern string ms_quant_replicate_getTimeAlignmentAlgorithmSchemaType(HandleRef jarg1);

  /// <summary>
  /// Reporter creation, copy and delete.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_reporter__SWIG_0")]
  public static extern IntPtr new_ms_quant_reporter__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_reporter__SWIG_1")]
  public static extern IntPtr new_ms_quant_reporter__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_quant_reporter")]
  public static extern void delete_ms_quant_reporter(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_defaultValues")]
  public static extern void ms_quant_reporter_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_copyFrom")]
  public static extern void ms_quant_reporter_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_getSchemaType")]
  public static extern string ms_quant_reporter_getSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_validateShallow")]
  public static extern string ms_quant_reporter_validateShallow(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_validateDeep")]
  public static extern string ms_quant_reporter_validateDeep(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Tolerance and tolerance-unit settings, both exchanged as strings.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_haveReporterTol")]
  public static extern bool ms_quant_reporter_haveReporterTol(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_getReporterTol")]
  public static extern string ms_quant_reporter_getReporterTol(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_setReporterTol")]
  public static extern void ms_quant_reporter_setReporterTol(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_dropReporterTol")]
  public static extern void ms_quant_reporter_dropReporterTol(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_getReporterTolSchemaType")]
  public static extern string ms_quant_reporter_getReporterTolSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_haveReporterTolUnit")]
  public static extern bool ms_quant_reporter_haveReporterTolUnit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_getReporterTolUnit")]
  public static extern string ms_quant_reporter_getReporterTolUnit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_setReporterTolUnit")]
  public static extern void ms_quant_reporter_setReporterTolUnit(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_dropReporterTolUnit")]
  public static extern void ms_quant_reporter_dropReporterTolUnit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_getReporterTolUnitSchemaType")]
  public static extern string ms_quant_reporter_getReporterTolUnitSchemaType(HandleRef jarg1);

  /// <summary>
  /// Satellite creation, copy and delete.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_satellite__SWIG_0")]
  public static extern IntPtr new_ms_quant_satellite__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_quant_satellite__SWIG_1")]
  public static extern IntPtr new_ms_quant_satellite__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_quant_satellite")]
  public static extern void delete_ms_quant_satellite(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_defaultValues")]
  public static extern void ms_quant_satellite_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_copyFrom")]
  public static extern void ms_quant_satellite_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_getSchemaType")]
  public static extern string ms_quant_satellite_getSchemaType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_validateShallow")]
  public static extern string ms_quant_satellite_validateShallow(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_validateDeep")]
  public static extern string ms_quant_satellite_validateDeep(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_haveModifications")]
  public static extern bool ms_quant_satellite_haveModifications(HandleRef jarg1);

  /// <summary>
  /// Returns a pointer to the modification group that the wrapper wraps without ownership; zero
  /// becomes null.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_getModifications")]
  public static extern IntPtr ms_quant_satellite_getModifications(HandleRef jarg1);

  /// <summary>
  /// jarg2 is the handle of the group to set, zero when the managed argument was null.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_setModifications")]
  public static extern void ms_quant_satellite_setModifications(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_dropModifications")]
  public static extern void ms_quant_satellite_dropModifications(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_getModificationsSchemaType")]
  public static extern string ms_quant_satellite_getModificationsSchemaType(HandleRef jarg1);

  /// <summary>
  /// Upcasts convert a derived-type pointer into the pointer the base wrapper expects. Each
  /// (IntPtr, bool) constructor passes its pointer through one of these before calling base,
  /// because the base part of a native object need not sit at the same address.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_quality_SWIGUpcast")]
  public static extern IntPtr ms_quant_quality_SWIGUpcast(IntPtr jarg1);

  /// <summary>
  /// Used by ms_quant_ratio, whose base is ms_xml_IValidatable.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_ratio_SWIGUpcast")]
  public static extern IntPtr ms_quant_ratio_SWIGUpcast(IntPtr jarg1);

  /// <summary>
  /// Used by ms_quant_replicate, whose base is ms_quant_parameters.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_replicate_SWIGUpcast")]
  public static extern IntPtr ms_quant_replicate_SWIGUpcast(IntPtr jarg1);

  /// <summary>
  /// Used by ms_quant_reporter, whose base is ms_quant_parameters.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_reporter_SWIGUpcast")]
  public static extern IntPtr ms_quant_reporter_SWIGUpcast(IntPtr jarg1);

  /// <summary>
  /// Used by ms_quant_satellite, whose base is ms_xml_IValidatable.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_quant_satellite_SWIGUpcast")]
  public static extern IntPtr ms_quant_satellite_SWIGUpcast(IntPtr jarg1);
}

}

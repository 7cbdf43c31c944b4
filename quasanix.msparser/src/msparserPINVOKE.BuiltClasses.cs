/*
 * Declares the raw P/Invoke entry points into the native msparser library that the generated
 * wrapper classes call; nothing here holds logic, each method is a direct extern call. A wrapper
 * creates its native object through a new_ entry point, wraps the returned IntPtr in a HandleRef,
 * passes that HandleRef as the first argument of every instance call, and, while it owns the
 * memory, releases the object through the matching delete_ entry point, as ms_session does with
 * swigCMemOwn. Entry points whose first parameter is not a HandleRef act without an object, such
 * as the _get constant readers and the static conversions. SWIGUpcast entry points turn a derived
 * pointer into its base pointer before the base wrapper exists, and __SWIG_n suffixes keep
 * overloads that share one managed name apart as distinct native symbols.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// The native entry points that the built wrapper classes call (msparserPINVOKE.cs holds the
/// exception plumbing and the entry points of the quantitation classes). Each is named "CSharp_" + its managed name in the native library;
/// a wrapper handle passes as HandleRef, an enum as int.
/// </summary>
partial class msparserPINVOKE {

  /// <summary>
  /// Releases one native ms_blastaccession. In the ownership pattern ms_session shows, the wrapper
  /// clears its own ownership flag before making this call and then resets its handle to zero, so a
  /// second Dispose sees a zero handle and skips the call entirely. Each owned pointer is therefore
  /// meant to reach this entry point exactly once, and a wrapper built with cMemoryOwn false never
  /// reaches it at all.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_blastaccession")]
  public static extern void delete_ms_blastaccession(HandleRef jarg1);

  /// <summary>
  /// Creates a native object with no arguments and returns its raw address. The managed constructor
  /// hands this IntPtr to the wrapper together with cMemoryOwn set to true, which is what makes the
  /// wrapper, and not the caller, responsible for calling the delete_ entry point above when it is
  /// disposed.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_blastaccession__SWIG_0")]
  public static extern IntPtr new_ms_blastaccession__SWIG_0();

  /// <summary>
  /// One-argument constructor taking another object's handle, the same shape ms_session uses for
  /// its copy constructor. A null managed source is turned into a zero handle by getCPtr before
  /// this call, so in that case the native side receives a zero pointer; what it does with it is up
  /// to the library.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_blastaccession__SWIG_1")]
  public static extern IntPtr new_ms_blastaccession__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// Returns void and takes only the object's handle, so its effect can only be observed by reading
  /// the object back through the getters that follow; no status comes back from this call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_defaultValues")]
  public static extern void ms_blastaccession_defaultValues(HandleRef jarg1);

  /// <summary>
  /// Two handles: the object the call acts on comes first, the other object second. Because each
  /// HandleRef keeps a reference to its wrapper, neither wrapper can be collected and finalized
  /// while the native call is still running, even if the caller drops its last reference to one of
  /// them during the call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_copyFrom")]
  public static extern void ms_blastaccession_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Flag getter; the bool result is passed back exactly as native code produces it, with no
  /// managed post-processing.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_isUseRegex")]
  public static extern bool ms_blastaccession_isUseRegex(HandleRef jarg1);

  /// <summary>
  /// The setter returns void, so a caller that needs to confirm what was stored has to call
  /// isUseRegex afterwards; nothing comes back from the set itself.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_setUseRegex")]
  public static extern void ms_blastaccession_setUseRegex(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Lengths cross as 32-bit int in both directions. The managed side does no range check, so a
  /// negative value given to setMinLength below reaches native code unchanged, and any limit lives
  /// in the library.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_getMinLength")]
  public static extern int ms_blastaccession_getMinLength(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_setMinLength")]
  public static extern void ms_blastaccession_setMinLength(HandleRef jarg1, int jarg2);

  /// <summary>
  /// The native string result is turned into a new managed string by the marshaller. No CharSet is
  /// named on the attribute, so the DllImport default governs how characters are converted. Start
  /// and stop have getters only in these declarations, so managed code can read but not write them
  /// here.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_getStart")]
  public static extern string ms_blastaccession_getStart(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_blastaccession_getStop")]
  public static extern string ms_blastaccession_getStop(HandleRef jarg1);

  /// <summary>
  /// Destructor for ms_connection_settings. Like every delete_ entry point here it takes a
  /// HandleRef rather than an IntPtr, so the wrapper stays reachable until native deletion has
  /// finished and cannot be finalized half-way through its own Dispose.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_connection_settings")]
  public static extern void delete_ms_connection_settings(HandleRef jarg1);

  /// <summary>
  /// The two constructor forms differ in argument count, none here and four strings in SWIG_1, so
  /// managed overload resolution can never confuse them; a call with any other number of strings
  /// matches neither.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_connection_settings__SWIG_0")]
  public static extern IntPtr new_ms_connection_settings__SWIG_0();

  /// <summary>
  /// Four string parameters of one type: the compiler cannot catch two of them swapped, so the
  /// managed constructor must pass them in exactly the native order. Each string is copied for the
  /// call only, so the managed strings may change afterwards without affecting the new native
  /// object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_connection_settings__SWIG_1")]
  public static extern IntPtr new_ms_connection_settings__SWIG_1(string jarg1, string jarg2, string jarg3, string jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_defaultValues")]
  public static extern void ms_connection_settings_defaultValues(HandleRef jarg1);

  /// <summary>
  /// Same two-handle layout as the other copyFrom entry points: the object acted on first, the
  /// other object second. A null managed argument for the second reaches native code as a zero
  /// handle through getCPtr.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_copyFrom")]
  public static extern void ms_connection_settings_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Takes a plain string; a value returned by ms_session.getID, which is also a string, can be
  /// passed in with no conversion in between.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setSessionID")]
  public static extern void ms_connection_settings_setSessionID(HandleRef jarg1, string jarg2);

  /// <summary>
  /// The proxy type travels as int. proxyTypeStringToEnum and proxyTypeToString below convert
  /// between this int and text, which matters because ms_mascotoptions stores its proxy type as a
  /// string instead.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setProxyServerType")]
  public static extern void ms_connection_settings_setProxyServerType(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxyServerType")]
  public static extern int ms_connection_settings_getProxyServerType(HandleRef jarg1);

  /// <summary>
  /// Protocol setter and getter use the same int encoding, so a value read from getHttpProtocol can
  /// be written back through setHttpProtocol unchanged, and casting an int that names no member of
  /// the managed enum still compiles.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setHttpProtocol")]
  public static extern void ms_connection_settings_setHttpProtocol(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getHttpProtocol")]
  public static extern int ms_connection_settings_getHttpProtocol(HandleRef jarg1);

  /// <summary>
  /// Server name goes in as a plain string; no URL or host parsing happens on the managed side, so
  /// whatever text the caller passes is what native code receives.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setProxyServer")]
  public static extern void ms_connection_settings_setProxyServer(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setProxyUsername")]
  public static extern void ms_connection_settings_setProxyUsername(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Credential strings cross as ordinary managed strings. The marshaller makes a temporary native
  /// copy for the call; how long native code keeps the value after that is up to the library, not
  /// this declaration.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setProxyPassword")]
  public static extern void ms_connection_settings_setProxyPassword(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setUserAgent")]
  public static extern void ms_connection_settings_setUserAgent(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Proxy use for FTP and HTTPS are two independent bools, each with its own setter here and its
  /// own is- getter further down; setting one leaves the other as it was as far as this layer is
  /// concerned.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setUseHTTPProxyForFTP")]
  public static extern void ms_connection_settings_setUseHTTPProxyForFTP(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setUseHTTPProxyForHTTPS")]
  public static extern void ms_connection_settings_setUseHTTPProxyForHTTPS(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// The getters for the values set above are grouped after all the setters rather than beside
  /// them; each getter pairs with its setter only through the shared name stem, and declaration
  /// order has no effect on binding.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getSessionID")]
  public static extern string ms_connection_settings_getSessionID(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxyServer")]
  public static extern string ms_connection_settings_getProxyServer(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxyUsername")]
  public static extern string ms_connection_settings_getProxyUsername(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxyPassword")]
  public static extern string ms_connection_settings_getProxyPassword(HandleRef jarg1);

  /// <summary>
  /// Returns one string assembled on the native side from the stored proxy values; the managed
  /// layer does no formatting of its own, so the layout of the text is whatever native code
  /// produces.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxyUserAndPassword")]
  public static extern string ms_connection_settings_getProxyUserAndPassword(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getUserAgent")]
  public static extern string ms_connection_settings_getUserAgent(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_isUseHTTPProxyForFTP")]
  public static extern bool ms_connection_settings_isUseHTTPProxyForFTP(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_isUseHTTPProxyForHTTPS")]
  public static extern bool ms_connection_settings_isUseHTTPProxyForHTTPS(HandleRef jarg1);

  /// <summary>
  /// Timeout is an int with no unit in the signature; whatever unit native code expects, the
  /// managed side passes the number through untouched, so 30 here is 30 in native code.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setConnectionTimeout")]
  public static extern void ms_connection_settings_setConnectionTimeout(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getConnectionTimeout")]
  public static extern int ms_connection_settings_getConnectionTimeout(HandleRef jarg1);

  /// <summary>
  /// HTTP user name and password are separate from the proxy credentials above; each pair has its
  /// own setter and getter, and setting one set does not touch the other through this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setHttpUsername")]
  public static extern void ms_connection_settings_setHttpUsername(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getHttpUsername")]
  public static extern string ms_connection_settings_getHttpUsername(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setHttpPassword")]
  public static extern void ms_connection_settings_setHttpPassword(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getHttpPassword")]
  public static extern string ms_connection_settings_getHttpPassword(HandleRef jarg1);

  /// <summary>
  /// Redirect policy is an enum sent as int; casting an arbitrary int to the managed enum type
  /// compiles, so values outside its named members can still reach this setter and native code
  /// decides what to do with them.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_setRedirectPolicy")]
  public static extern void ms_connection_settings_setRedirectPolicy(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getRedirectPolicy")]
  public static extern int ms_connection_settings_getRedirectPolicy(HandleRef jarg1);

  /// <summary>
  /// Returns nothing and takes a second handle, so its effect can only be seen by reading the
  /// objects behind jarg1 or jarg2 afterwards. The caller has to supply an existing wrapper for
  /// jarg2 rather than receive a new one, and that wrapper is only borrowed for the call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_getProxySettings")]
  public static extern void ms_connection_settings_getProxySettings(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Static: no handle parameter, so it works without any ms_connection_settings instance. It maps
  /// a string onto the int form that setProxyServerType accepts, and the mapping itself lives in
  /// native code.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_proxyTypeStringToEnum")]
  public static extern int ms_connection_settings_proxyTypeStringToEnum(string jarg1);

  /// <summary>
  /// Inverse direction of the call above: int in, string out. Both are static, so they can be used
  /// before any connection settings object exists, for example to fill a list of choices.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_connection_settings_proxyTypeToString")]
  public static extern string ms_connection_settings_proxyTypeToString(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_cronjob")]
  public static extern void delete_ms_cronjob(HandleRef jarg1);

  /// <summary>
  /// Cron jobs have the two constructor forms most types here share: none, and one existing
  /// object's handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_cronjob__SWIG_0")]
  public static extern IntPtr new_ms_cronjob__SWIG_0();

  /// <summary>
  /// Constructor taking one existing object's handle; it returns a new address, which the wrapper
  /// then owns under the usual cMemoryOwn rule, independently of the wrapper whose handle was
  /// passed in.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_cronjob__SWIG_1")]
  public static extern IntPtr new_ms_cronjob__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_defaultValues")]
  public static extern void ms_cronjob_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_copyFrom")]
  public static extern void ms_cronjob_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Enabled flag for the job as a whole, separate from the per-slot flags below; each is read and
  /// written through its own call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isEnabled")]
  public static extern bool ms_cronjob_isEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setEnabled")]
  public static extern void ms_cronjob_setEnabled(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Indexed flag query: the int selects a slot and the bool reports whether it is set. There is no
  /// bounds check on the managed side; an out-of-range index is handed to native code as it is.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isMinute")]
  public static extern bool ms_cronjob_isMinute(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Setter for the same slots, with the index before the value: setMinute(handle, 30, true) passes
  /// 30 as the slot and true as the flag. Both arguments go through unchecked.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setMinute")]
  public static extern void ms_cronjob_setMinute(HandleRef jarg1, int jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isHour")]
  public static extern bool ms_cronjob_isHour(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setHour")]
  public static extern void ms_cronjob_setHour(HandleRef jarg1, int jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isDayOfMonth")]
  public static extern bool ms_cronjob_isDayOfMonth(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setDayOfMonth")]
  public static extern void ms_cronjob_setDayOfMonth(HandleRef jarg1, int jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isMonthOfYear")]
  public static extern bool ms_cronjob_isMonthOfYear(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setMonthOfYear")]
  public static extern void ms_cronjob_setMonthOfYear(HandleRef jarg1, int jarg2, bool jarg3);

  /// <summary>
  /// The five indexed pairs for minute, hour, day of month, month of year and day of week share one
  /// signature shape, so calling the wrong one, such as setHour where setDayOfWeek was meant,
  /// compiles and runs with no error from this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_isDayOfWeek")]
  public static extern bool ms_cronjob_isDayOfWeek(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setDayOfWeek")]
  public static extern void ms_cronjob_setDayOfWeek(HandleRef jarg1, int jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_getCommandStr")]
  public static extern string ms_cronjob_getCommandStr(HandleRef jarg1);

  /// <summary>
  /// Command string setter; the string is copied into native memory for the call only, so the
  /// managed string can be changed or dropped afterwards without affecting what was passed.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_setCommandStr")]
  public static extern void ms_cronjob_setCommandStr(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Returns one string for the whole job with no argument beyond the handle; it is produced
  /// natively on each call and not cached by this layer, so repeated calls repeat the native work.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronjob_getStringValue")]
  public static extern string ms_cronjob_getStringValue(HandleRef jarg1);

  /// <summary>
  /// Upcasts take and return raw IntPtr rather than HandleRef because they run inside the derived
  /// wrapper's constructor initializer, before any wrapper object exists to own a handle;
  /// ms_session's constructor feeds its upcast result straight to the base constructor in the same
  /// way. The result is the base-class view of the same native object, and under C++ inheritance
  /// that address can differ from the input, which is why the derived pointer cannot simply be
  /// reused for base calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_SWIGUpcast")]
  public static extern IntPtr ms_cronoptions_SWIGUpcast(IntPtr jarg1);

  /// <summary>
  /// Destructor for the derived ms_cronoptions object. In the pattern ms_session shows, the derived
  /// Dispose makes this call and clears the ownership flag before base.Dispose runs, so the base
  /// wrapper does not delete the same object a second time through its upcast pointer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_cronoptions")]
  public static extern void delete_ms_cronoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_cronoptions__SWIG_0")]
  public static extern IntPtr new_ms_cronoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_cronoptions__SWIG_1")]
  public static extern IntPtr new_ms_cronoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_defaultValues")]
  public static extern void ms_cronoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_copyFrom")]
  public static extern void ms_cronoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Section availability is a plain bool pair; the same shape repeats for ms_databases,
  /// ms_libraryoptions, ms_mascotoptions, ms_parseoptions, ms_taxonomyrules, ms_unigeneoptions,
  /// ms_wwwoptions, ms_clusterparams and ms_processoroptions.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_isSectionAvailable")]
  public static extern bool ms_cronoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_setSectionAvailable")]
  public static extern void ms_cronoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Cron enabled is a flag of its own, separate from section availability above; setting one does
  /// not set the other through this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_isCronEnabled")]
  public static extern bool ms_cronoptions_isCronEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_setCronEnabled")]
  public static extern void ms_cronoptions_setCronEnabled(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Count of jobs as int. It is fetched fresh on each call, so a caller that loops over jobs
  /// should read it again after any append, delete or clear rather than reuse an earlier value.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_getNumberOfCronJobs")]
  public static extern int ms_cronoptions_getNumberOfCronJobs(HandleRef jarg1);

  /// <summary>
  /// Returns the job at an index as a raw address. Whether the managed wrapper built around it
  /// deletes that memory depends on the cMemoryOwn flag it is given: ms_session.getPermittedTasks
  /// passes true for its result, while a wrapper around an object its container still holds would
  /// have to pass false.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_getCronJob")]
  public static extern IntPtr ms_cronoptions_getCronJob(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Replaces a job by index and reports a bool, returned exactly as native code produces it; the
  /// index comes first and the job handle second.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_setCronJob")]
  public static extern bool ms_cronoptions_setCronJob(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_deleteCronJob")]
  public static extern bool ms_cronoptions_deleteCronJob(HandleRef jarg1, int jarg2);

  /// <summary>
  /// clearCronJobs returns void while deleteCronJob above returns bool, so only the single-item
  /// removal reports an outcome to the caller.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_clearCronJobs")]
  public static extern void ms_cronoptions_clearCronJobs(HandleRef jarg1);

  /// <summary>
  /// Appends by handle; nothing in this declaration moves the managed ownership flag, so the passed
  /// wrapper stays owned by its caller. Handing ownership over, where needed, goes through a
  /// swigRelease-style helper like the one ms_session has, not through the entry point itself.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_appendCronJob")]
  public static extern void ms_cronoptions_appendCronJob(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_getLoggingLevel")]
  public static extern int ms_cronoptions_getLoggingLevel(HandleRef jarg1);

  /// <summary>
  /// Unlike most setters in this file, setLoggingLevel and setLogFileName below return bool, so
  /// their managed wrappers can pass an outcome back to the caller.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_setLoggingLevel")]
  public static extern bool ms_cronoptions_setLoggingLevel(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_getLogFileName")]
  public static extern string ms_cronoptions_getLogFileName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_cronoptions_setLogFileName")]
  public static extern bool ms_cronoptions_setLogFileName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_databaseoptions")]
  public static extern void delete_ms_databaseoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_databaseoptions__SWIG_0")]
  public static extern IntPtr new_ms_databaseoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_databaseoptions__SWIG_1")]
  public static extern IntPtr new_ms_databaseoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_defaultValues")]
  public static extern void ms_databaseoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_copyFrom")]
  public static extern void ms_databaseoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Active flag for one database entry, a plain bool pair with no side channel.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_isActive")]
  public static extern bool ms_databaseoptions_isActive(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setActive")]
  public static extern void ms_databaseoptions_setActive(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Name and path are separate string pairs; each setter's string is copied for the call, and no
  /// path normalising happens on the managed side.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getName")]
  public static extern string ms_databaseoptions_getName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setName")]
  public static extern void ms_databaseoptions_setName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getPath")]
  public static extern string ms_databaseoptions_getPath(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setPath")]
  public static extern void ms_databaseoptions_setPath(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Database type is an enum carried as int. An int outside the managed enum's named values still
  /// casts without error in C#, as ms_session.getUserType shows with its own int, so getDBType can
  /// yield an unnamed enum value.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getDBType")]
  public static extern int ms_databaseoptions_getDBType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setDBType")]
  public static extern void ms_databaseoptions_setDBType(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Memory-map, lock-memory and local reference file settings are three independent bool pairs;
  /// each set call changes only its own flag as far as these signatures show.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_isMemoryMapFiles")]
  public static extern bool ms_databaseoptions_isMemoryMapFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setMemoryMapFiles")]
  public static extern void ms_databaseoptions_setMemoryMapFiles(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Thread count as int in both directions; NUM_THREADS_AUTO_DETECT_get below reads a constant
  /// from native code, so code comparing a count against that constant should use the getter's
  /// result rather than a literal.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getNumberOfThreads")]
  public static extern int ms_databaseoptions_getNumberOfThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setNumberOfThreads")]
  public static extern void ms_databaseoptions_setNumberOfThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_isLockMemory")]
  public static extern bool ms_databaseoptions_isLockMemory(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setLockMemory")]
  public static extern void ms_databaseoptions_setLockMemory(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_isLocalRefFile")]
  public static extern bool ms_databaseoptions_isLocalRefFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setLocalRefFile")]
  public static extern void ms_databaseoptions_setLocalRefFile(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Four int index pairs follow for accession, description, accession reference and taxonomy parse
  /// rules. All share one signature, so a value meant for one can be passed to another without any
  /// complaint from the compiler.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getAccessionParseRuleIndex")]
  public static extern int ms_databaseoptions_getAccessionParseRuleIndex(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setAccessionParseRuleIndex")]
  public static extern void ms_databaseoptions_setAccessionParseRuleIndex(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getDescriptionParseRuleIndex")]
  public static extern int ms_databaseoptions_getDescriptionParseRuleIndex(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setDescriptionParseRuleIndex")]
  public static extern void ms_databaseoptions_setDescriptionParseRuleIndex(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getAccessionRefParseRuleIndex")]
  public static extern int ms_databaseoptions_getAccessionRefParseRuleIndex(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setAccessionRefParseRuleIndex")]
  public static extern void ms_databaseoptions_setAccessionRefParseRuleIndex(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getTaxonomyParseRuleIndex")]
  public static extern int ms_databaseoptions_getTaxonomyParseRuleIndex(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setTaxonomyParseRuleIndex")]
  public static extern void ms_databaseoptions_setTaxonomyParseRuleIndex(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Blast index files flag, another independent bool pair.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_isBlastIndexFiles")]
  public static extern bool ms_databaseoptions_isBlastIndexFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setBlastIndexFiles")]
  public static extern void ms_databaseoptions_setBlastIndexFiles(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Setter precedes getter here; order in the class does not matter, since each method binds to
  /// its native function by the EntryPoint string alone.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_setPreceedingComments")]
  public static extern void ms_databaseoptions_setPreceedingComments(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_getPreceedingComments")]
  public static extern string ms_databaseoptions_getPreceedingComments(HandleRef jarg1);

  /// <summary>
  /// Parameterless static reader: the value comes from the loaded native library at call time
  /// instead of being compiled into the managed assembly, so managed comparisons follow whichever
  /// library build is actually loaded.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databaseoptions_NUM_THREADS_AUTO_DETECT_get")]
  public static extern int ms_databaseoptions_NUM_THREADS_AUTO_DETECT_get();

  /// <summary>
  /// Same upcast shape as ms_cronoptions_SWIGUpcast; the ms_databases wrapper needs it once, during
  /// construction, to give its base class the right address.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databases_SWIGUpcast")]
  public static extern IntPtr ms_databases_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_databases")]
  public static extern void delete_ms_databases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_databases__SWIG_0")]
  public static extern IntPtr new_ms_databases__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_databases__SWIG_1")]
  public static extern IntPtr new_ms_databases__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_defaultValues")]
  public static extern void ms_databases_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_copyFrom")]
  public static extern void ms_databases_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_isSectionAvailable")]
  public static extern bool ms_databases_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_setSectionAvailable")]
  public static extern void ms_databases_setSectionAvailable(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Count, indexed access, clear and append make the usual list shape. getDatabase returns a raw
  /// address, so the same ownership rule as for getCronJob applies to any wrapper built from it.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databases_getNumberOfDatabases")]
  public static extern int ms_databases_getNumberOfDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_getDatabase")]
  public static extern IntPtr ms_databases_getDatabase(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_clearDatabases")]
  public static extern void ms_databases_clearDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_appendDatabase")]
  public static extern void ms_databases_appendDatabase(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// findDatabase has two forms: SWIG_0 takes the name and a bool, SWIG_1 only the name. They are
  /// distinct native symbols, so each managed overload must call the one matching its own argument
  /// count; both return an int computed natively.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databases_findDatabase__SWIG_0")]
  public static extern int ms_databases_findDatabase__SWIG_0(HandleRef jarg1, string jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_findDatabase__SWIG_1")]
  public static extern int ms_databases_findDatabase__SWIG_1(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Updates by position here or by name in the next declaration; both take the replacement as a
  /// handle and return the native bool unchanged.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databases_updateDatabaseByNumber")]
  public static extern bool ms_databases_updateDatabaseByNumber(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_updateDatabaseByName")]
  public static extern bool ms_databases_updateDatabaseByName(HandleRef jarg1, string jarg2, HandleRef jarg3);

  /// <summary>
  /// Deletes by position, with ByName below as the string-keyed twin. If native code shifts later
  /// entries down on removal, a position read before the call refers to a different entry after it,
  /// so positions should be read again.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_databases_deleteDatabaseByNumber")]
  public static extern bool ms_databases_deleteDatabaseByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_databases_deleteDatabaseByName")]
  public static extern bool ms_databases_deleteDatabaseByName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Upcast for ms_datfile, called once in the derived constructor before a handle exists.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_SWIGUpcast")]
  public static extern IntPtr ms_datfile_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_datfile")]
  public static extern void delete_ms_datfile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_datfile__SWIG_0")]
  public static extern IntPtr new_ms_datfile__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_datfile__SWIG_1")]
  public static extern IntPtr new_ms_datfile__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// Three constructor forms each drop one trailing argument: SWIG_2 takes a string, an int and a
  /// handle, SWIG_3 stops after the int, SWIG_4 after the string. A managed call with a string and
  /// an int therefore has to reach SWIG_3.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_datfile__SWIG_2")]
  public static extern IntPtr new_ms_datfile__SWIG_2(string jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_datfile__SWIG_3")]
  public static extern IntPtr new_ms_datfile__SWIG_3(string jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_datfile__SWIG_4")]
  public static extern IntPtr new_ms_datfile__SWIG_4(string jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_defaultValues")]
  public static extern void ms_datfile_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_copyFrom")]
  public static extern void ms_datfile_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// File name pair; the name is a plain string, and no path handling happens on the managed side
  /// before it is passed on.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getFileName")]
  public static extern string ms_datfile_getFileName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setFileName")]
  public static extern void ms_datfile_setFileName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Passes a connection settings object by handle. HandleRef keeps the managed wrapper alive only
  /// until this call returns; if native code keeps the pointer, the wrapper must stay undisposed
  /// for as long as that stored pointer is in use.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setConnectionSettings")]
  public static extern void ms_datfile_setConnectionSettings(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Returns the stored connection settings as a raw address; the wrapper made from it has to be
  /// told by its cMemoryOwn flag whether it may delete that memory.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getConnectionSettings")]
  public static extern IntPtr ms_datfile_getConnectionSettings(HandleRef jarg1);

  /// <summary>
  /// read_file, read_buffer and save_file all return void, so success or failure is not in the
  /// return value. read_buffer takes the whole content as one managed string, which the marshaller
  /// converts in full before the call, so a large buffer is copied once per call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_read_file")]
  public static extern void ms_datfile_read_file(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_read_buffer")]
  public static extern void ms_datfile_read_buffer(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_save_file")]
  public static extern void ms_datfile_save_file(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_editedByDatabaseManager")]
  public static extern bool ms_datfile_editedByDatabaseManager(HandleRef jarg1);

  /// <summary>
  /// From here each part of the file has a getter returning a raw IntPtr and a setter taking a
  /// HandleRef: getDatabases, getLibraryOptions, getParseOptions, getWWWOptions, getProcessors,
  /// getClusterParams, getUniGeneOptions, getMascotOptions, getCronOptions and getMascotFiles. The
  /// getters hand back addresses whose ownership the managed wrapper must set correctly, and the
  /// setters only borrow the passed wrapper for the call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getDatabases")]
  public static extern IntPtr ms_datfile_getDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setDatabases")]
  public static extern void ms_datfile_setDatabases(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getLibraryOptions")]
  public static extern IntPtr ms_datfile_getLibraryOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setLibraryOptions")]
  public static extern void ms_datfile_setLibraryOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getParseOptions")]
  public static extern IntPtr ms_datfile_getParseOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setParseOptions")]
  public static extern void ms_datfile_setParseOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getWWWOptions")]
  public static extern IntPtr ms_datfile_getWWWOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setWWWOptions")]
  public static extern void ms_datfile_setWWWOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getProcessors")]
  public static extern IntPtr ms_datfile_getProcessors(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setProcessors")]
  public static extern void ms_datfile_setProcessors(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Taxonomy rules are indexed by int, unlike the other parts; getMaxTaxonomyRules below returns
  /// an int, but this layer does not check the index against it, so an out-of-range index reaches
  /// native code as given.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getTaxonomyRules")]
  public static extern IntPtr ms_datfile_getTaxonomyRules(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setTaxonomyRules")]
  public static extern void ms_datfile_setTaxonomyRules(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getMaxTaxonomyRules")]
  public static extern int ms_datfile_getMaxTaxonomyRules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getClusterParams")]
  public static extern IntPtr ms_datfile_getClusterParams(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setClusterParams")]
  public static extern void ms_datfile_setClusterParams(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getUniGeneOptions")]
  public static extern IntPtr ms_datfile_getUniGeneOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setUniGeneOptions")]
  public static extern void ms_datfile_setUniGeneOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getMascotOptions")]
  public static extern IntPtr ms_datfile_getMascotOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setMascotOptions")]
  public static extern void ms_datfile_setMascotOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getCronOptions")]
  public static extern IntPtr ms_datfile_getCronOptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setCronOptions")]
  public static extern void ms_datfile_setCronOptions(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getMascotFiles")]
  public static extern IntPtr ms_datfile_getMascotFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setMascotFiles")]
  public static extern void ms_datfile_setMascotFiles(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Find-file timeout as int; no unit appears in the signature.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setFindFileTimeout")]
  public static extern void ms_datfile_setFindFileTimeout(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getFindFileTimeout")]
  public static extern int ms_datfile_getFindFileTimeout(HandleRef jarg1);

  /// <summary>
  /// Returns uint, the same type as the last parameter of updateForInstaller below, so its result
  /// can be passed on without a cast.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_checkSeqDBInstallRequest")]
  public static extern uint ms_datfile_checkSeqDBInstallRequest(HandleRef jarg1, string jarg2, double jarg3);

  /// <summary>
  /// Thirteen parameters: the object's handle, a second handle, six strings, a bool, an int, two
  /// more strings and a uint. With eight strings in fixed positions, swapping two of them compiles
  /// and runs, so the managed wrapper must keep the exact native order.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_updateForInstaller")]
  public static extern bool ms_datfile_updateForInstaller(HandleRef jarg1, HandleRef jarg2, string jarg3, string jarg4, string jarg5, string jarg6, string jarg7, string jarg8, bool jarg9, int jarg10, string jarg11, string jarg12, uint jarg13);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_getHeaderComments")]
  public static extern string ms_datfile_getHeaderComments(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_datfile_setHeaderComments")]
  public static extern void ms_datfile_setHeaderComments(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Destructor for ms_dbprocessors; this type has no SWIGUpcast entry point among these
  /// declarations, so its wrapper uses a single pointer for every call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_dbprocessors")]
  public static extern void delete_ms_dbprocessors(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_dbprocessors__SWIG_0")]
  public static extern IntPtr new_ms_dbprocessors__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_dbprocessors__SWIG_1")]
  public static extern IntPtr new_ms_dbprocessors__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_defaultValues")]
  public static extern void ms_dbprocessors_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_copyFrom")]
  public static extern void ms_dbprocessors_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Processor set name as a plain string pair.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_getName")]
  public static extern string ms_dbprocessors_getName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_setName")]
  public static extern void ms_dbprocessors_setName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Thread count and clearThreads; after a clear, calling getNumberOfThreads again is the only way
  /// managed code sees the list state.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_getNumberOfThreads")]
  public static extern int ms_dbprocessors_getNumberOfThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_clearThreads")]
  public static extern void ms_dbprocessors_clearThreads(HandleRef jarg1);

  /// <summary>
  /// Processor IDs per thread by index, with append and clear for building the list; each returns
  /// or takes plain ints with no managed checks.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_getThreadProcessorID")]
  public static extern int ms_dbprocessors_getThreadProcessorID(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_dbprocessors_appendThreadProcessorID")]
  public static extern void ms_dbprocessors_appendThreadProcessorID(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_SWIGUpcast")]
  public static extern IntPtr ms_errs_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_errs")]
  public static extern void delete_ms_errs(HandleRef jarg1);

  /// <summary>
  /// Four constructors drop one trailing argument at a time: SWIG_0 takes int, bool and int, SWIG_1
  /// int and bool, SWIG_2 one int and SWIG_3 nothing. The only form with a single int is SWIG_2, so
  /// a one-int managed constructor has to call it.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_errs__SWIG_0")]
  public static extern IntPtr new_ms_errs__SWIG_0(int jarg1, bool jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_errs__SWIG_1")]
  public static extern IntPtr new_ms_errs__SWIG_1(int jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_errs__SWIG_2")]
  public static extern IntPtr new_ms_errs__SWIG_2(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_errs__SWIG_3")]
  public static extern IntPtr new_ms_errs__SWIG_3();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_isValid")]
  public static extern bool ms_errs_isValid(HandleRef jarg1);

  /// <summary>
  /// setAPI takes an int; which values are meaningful is decided natively, and the managed side
  /// passes any int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_setAPI")]
  public static extern void ms_errs_setAPI(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Takes another error holder by handle; the source wrapper is only borrowed for the call and
  /// keeps its own ownership.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_appendErrors")]
  public static extern void ms_errs_appendErrors(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// The count and indexed accessors that follow form the read side of the error list.
  /// getErrorNumber, getErrorSeverity and getErrorRepeats each come in two forms: SWIG_0 takes an
  /// index and SWIG_1 takes none.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getNumberOfErrors")]
  public static extern int ms_errs_getNumberOfErrors(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_clearAllErrors")]
  public static extern void ms_errs_clearAllErrors(HandleRef jarg1);

  /// <summary>
  /// Index form of getErrorNumber. Its int result has the same type as the ERR_ constant readers
  /// below, so the two can be compared directly.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorNumber__SWIG_0")]
  public static extern int ms_errs_getErrorNumber__SWIG_0(HandleRef jarg1, int jarg2);

  /// <summary>
  /// No-index form of getErrorNumber, a separate native symbol from the index form above even
  /// though both share one managed name.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorNumber__SWIG_1")]
  public static extern int ms_errs_getErrorNumber__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// getLastError needs no index and returns an int of the same type as getErrorNumber, so it can
  /// be compared with the same constants.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getLastError")]
  public static extern int ms_errs_getLastError(HandleRef jarg1);

  /// <summary>
  /// Takes an int and returns text; the int is passed through unchecked, so any value a caller
  /// holds, valid or not, reaches native code.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorString")]
  public static extern string ms_errs_getErrorString(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getLastErrorString")]
  public static extern string ms_errs_getLastErrorString(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorSeverity__SWIG_0")]
  public static extern int ms_errs_getErrorSeverity__SWIG_0(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorSeverity__SWIG_1")]
  public static extern int ms_errs_getErrorSeverity__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorRepeats__SWIG_0")]
  public static extern int ms_errs_getErrorRepeats__SWIG_0(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getErrorRepeats__SWIG_1")]
  public static extern int ms_errs_getErrorRepeats__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// Takes a file name and an int; with two differently typed parameters the compiler does catch an
  /// argument swap here, unlike the all-string signatures elsewhere in this file.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_setLoggingFile")]
  public static extern void ms_errs_setLoggingFile(HandleRef jarg1, string jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getLoggingFileName")]
  public static extern string ms_errs_getLoggingFileName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getLoggingLevel")]
  public static extern int ms_errs_getLoggingLevel(HandleRef jarg1);

  /// <summary>
  /// Logging level set and get both use int; convertToLogLevel and convertFromLogLevel below
  /// translate between int encodings without needing an object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_setLoggingLevel")]
  public static extern void ms_errs_setLoggingLevel(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Combine-repeats is a bool pair whose getter is named get rather than is; only the return type
  /// shows it is a flag.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_getCombineRepeats")]
  public static extern bool ms_errs_getCombineRepeats(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_setCombineRepeats")]
  public static extern void ms_errs_setCombineRepeats(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Asks whether a message at a given int would be logged; ms_log has an entry point with the same
  /// name and shape further down.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_willMessageBeLogged")]
  public static extern bool ms_errs_willMessageBeLogged(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Passes a parent object by handle. HandleRef only guarantees the parent wrapper stays alive
  /// during this call, so if native code keeps the pointer, the parent must outlive this object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_forwardToParentInstance")]
  public static extern void ms_errs_forwardToParentInstance(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Static int-to-int conversion in one direction, with convertFromLogLevel as the other. Applying
  /// one and then the other gives back the starting number only if native code defines them as
  /// inverses.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_convertToLogLevel")]
  public static extern int ms_errs_convertToLogLevel(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_convertFromLogLevel")]
  public static extern int ms_errs_convertFromLogLevel(int jarg1);

  /// <summary>
  /// Static: the first parameter is an int, not an object's handle, and the handle that follows is
  /// a separate argument. The leading underscore in the name is kept as the native export spells
  /// it.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs__lookUpError")]
  public static extern string ms_errs__lookUpError(int jarg1, HandleRef jarg2);

  /// <summary>
  /// Opens the run of parameterless error-code readers. Each one crosses into native code on every
  /// call, so a managed property wrapping it makes a native call on every read; code comparing many
  /// codes in a loop can read a value once into a local.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NO_ERROR_get")]
  public static extern int ms_errs_ERR_NO_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NOMEM_get")]
  public static extern int ms_errs_ERR_NOMEM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NOSUCHFILE_get")]
  public static extern int ms_errs_ERR_NOSUCHFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_READINGFILE_get")]
  public static extern int ms_errs_ERR_READINGFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_QUERYOUTOFRANGE_get")]
  public static extern int ms_errs_ERR_QUERYOUTOFRANGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSINGENTRY_get")]
  public static extern int ms_errs_ERR_MISSINGENTRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_PEPSUMMPEPGET_get")]
  public static extern int ms_errs_ERR_PEPSUMMPEPGET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_PEPTIDESTR_get")]
  public static extern int ms_errs_ERR_PEPTIDESTR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_ACCINPEPTIDESTR_get")]
  public static extern int ms_errs_ERR_ACCINPEPTIDESTR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_PROTSUMM_get")]
  public static extern int ms_errs_ERR_PROTSUMM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_PROTSUMMPEP_get")]
  public static extern int ms_errs_ERR_PROTSUMMPEP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_ADDPEPTIDES_get")]
  public static extern int ms_errs_ERR_ADDPEPTIDES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSINGHIT_get")]
  public static extern int ms_errs_ERR_MISSINGHIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSINGSECTION_get")]
  public static extern int ms_errs_ERR_MISSINGSECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSINGSECTIONEND_get")]
  public static extern int ms_errs_ERR_MISSINGSECTIONEND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MALFORMED_ERR_TOL_get")]
  public static extern int ms_errs_ERR_MALFORMED_ERR_TOL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NO_ERR_TOL_PARENT_get")]
  public static extern int ms_errs_ERR_NO_ERR_TOL_PARENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NULL_ACC_PEP_SUM_get")]
  public static extern int ms_errs_ERR_NULL_ACC_PEP_SUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NULL_ACC_PROT_SUM_get")]
  public static extern int ms_errs_ERR_NULL_ACC_PROT_SUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_DUPE_ACCESSION_get")]
  public static extern int ms_errs_ERR_DUPE_ACCESSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_UNASSIGNED_PROG_get")]
  public static extern int ms_errs_ERR_UNASSIGNED_PROG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_UNASSIGNED_RANGE_get")]
  public static extern int ms_errs_ERR_UNASSIGNED_RANGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_UNASSIGNED_UNK_get")]
  public static extern int ms_errs_ERR_UNASSIGNED_UNK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NO_UNIGENE_FILE_get")]
  public static extern int ms_errs_ERR_NO_UNIGENE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_DUPLICATE_KEY_get")]
  public static extern int ms_errs_ERR_DUPLICATE_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_OLDRESULTSFILE_get")]
  public static extern int ms_errs_ERR_OLDRESULTSFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MALFORMED_TAG_get")]
  public static extern int ms_errs_ERR_MALFORMED_TAG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MALFORMED_DRANGE_get")]
  public static extern int ms_errs_ERR_MALFORMED_DRANGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_INVALID_NUMQUERIES_get")]
  public static extern int ms_errs_ERR_INVALID_NUMQUERIES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MALFORMED_TERMS_get")]
  public static extern int ms_errs_ERR_MALFORMED_TERMS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_INVALID_RESFILE_get")]
  public static extern int ms_errs_ERR_INVALID_RESFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_INVALID_PROTDB_get")]
  public static extern int ms_errs_ERR_INVALID_PROTDB_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_UNIGENE_MULTIDB_get")]
  public static extern int ms_errs_ERR_UNIGENE_MULTIDB_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_INVALID_CACHE_DIR_get")]
  public static extern int ms_errs_ERR_INVALID_CACHE_DIR_get();

  /// <summary>
  /// The readers in this stretch, like the rest of the run, share one parameterless int signature
  /// and differ only in the EntryPoint string. If the loaded library has no export by one of these
  /// names, the error surfaces only when that one method is first called, as an
  /// EntryPointNotFoundException, while the others keep working.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_FAIL_OPEN_DAT_FILE_get")]
  public static extern int ms_errs_ERR_FAIL_OPEN_DAT_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSING_CDB_FILE_get")]
  public static extern int ms_errs_ERR_MISSING_CDB_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_FAIL_MK_CACHE_DIR_get")]
  public static extern int ms_errs_ERR_FAIL_MK_CACHE_DIR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_FAIL_MK_CDB_FILE_get")]
  public static extern int ms_errs_ERR_FAIL_MK_CDB_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_FAIL_CLOSE_FILE_get")]
  public static extern int ms_errs_ERR_FAIL_CLOSE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_FAIL_CDB_INIT_get")]
  public static extern int ms_errs_ERR_FAIL_CDB_INIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_INVALID_CDB_FILE_get")]
  public static extern int ms_errs_ERR_INVALID_CDB_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_WRITE_CDB_FILE_get")]
  public static extern int ms_errs_ERR_WRITE_CDB_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_TOO_LARGE_get")]
  public static extern int ms_errs_ERR_CDB_TOO_LARGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_NEED_64_BIT_get")]
  public static extern int ms_errs_ERR_NEED_64_BIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_64_BIT_REMAKE_get")]
  public static extern int ms_errs_ERR_CDB_64_BIT_REMAKE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_OLD_VER_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_OLD_VER_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_OLD_VER_NO_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_OLD_VER_NO_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_INCOMPLETE_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_INCOMPLETE_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_INCOMPLETE_NO_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_INCOMPLETE_NO_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_BEING_CREATED_get")]
  public static extern int ms_errs_ERR_CDB_BEING_CREATED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_FAIL_REMOVE_get")]
  public static extern int ms_errs_ERR_CDB_FAIL_REMOVE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_FAIL_LOCK_get")]
  public static extern int ms_errs_ERR_CDB_FAIL_LOCK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_FAIL_UNLOCK_get")]
  public static extern int ms_errs_ERR_CDB_FAIL_UNLOCK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_SOURCE_CHANGE_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_SOURCE_CHANGE_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CDB_SOURCE_CHANGE_NO_RETRY_get")]
  public static extern int ms_errs_ERR_CDB_SOURCE_CHANGE_NO_RETRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MISSING_PERCOLATOR_FILE_get")]
  public static extern int ms_errs_ERR_MISSING_PERCOLATOR_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CANNOT_APPEND_RESFILE_get")]
  public static extern int ms_errs_ERR_CANNOT_APPEND_RESFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_CANNOT_APPEND_RESFILE_NO_FNAMES_get")]
  public static extern int ms_errs_ERR_CANNOT_APPEND_RESFILE_NO_FNAMES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESULTS_NOT_CREATED_get")]
  public static extern int ms_errs_ERR_RESULTS_NOT_CREATED_get();

  /// <summary>
  /// Names from here carry an MSP infix. The grouping exists only in the names; the numbers behind
  /// them are set by the loaded library and stay unknown to this layer until a reader is called.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAILED_TO_OPEN_FILE_get")]
  public static extern int ms_errs_ERR_MSP_FAILED_TO_OPEN_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAILED_TO_CLOSE_FILE_get")]
  public static extern int ms_errs_ERR_MSP_FAILED_TO_CLOSE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_STAT_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_STAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_GET_VOLUME_INFO_get")]
  public static extern int ms_errs_ERR_MSP_GET_VOLUME_INFO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FILE_DOESNT_EXIST_get")]
  public static extern int ms_errs_ERR_MSP_FILE_DOESNT_EXIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_GET_PROCESS_AFFINITY_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_GET_PROCESS_AFFINITY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SYSMP_FAIL_get")]
  public static extern int ms_errs_ERR_MSP_SYSMP_FAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_GET_SYSINFO_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_GET_SYSINFO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAILED_TO_WRITE_FILE_get")]
  public static extern int ms_errs_ERR_MSP_FAILED_TO_WRITE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_UTIME_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_UTIME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAILED_TO_READ_FILE_get")]
  public static extern int ms_errs_ERR_MSP_FAILED_TO_READ_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_HWLOC_INIT_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_HWLOC_INIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_HWLOC_LOAD_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_HWLOC_LOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_BIND_INVALID_CPU_get")]
  public static extern int ms_errs_ERR_MSP_BIND_INVALID_CPU_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_PROCESSOR_BIND_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_PROCESSOR_BIND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FAIL_THREAD_BIND_get")]
  public static extern int ms_errs_ERR_MSP_FAIL_THREAD_BIND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_LOGICAL_CPU_NUM_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_LOGICAL_CPU_NUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_CPU_PACKAGE_NUM_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_CPU_PACKAGE_NUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_NUM_LICENSED_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_NUM_LICENSED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_FRAGMENTATION_RULES_get")]
  public static extern int ms_errs_ERR_MSP_FRAGMENTATION_RULES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_MASSES_FILE_get")]
  public static extern int ms_errs_ERR_MSP_IN_MASSES_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_MASS_IN_MASSES_FILE_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_MASS_IN_MASSES_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_DUPLICATE_MOD_get")]
  public static extern int ms_errs_ERR_MSP_DUPLICATE_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_RESIDUE_AND_TERMINUS_MOD_get")]
  public static extern int ms_errs_ERR_MSP_RESIDUE_AND_TERMINUS_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TOO_MANY_MODS_IN_MOD_FILE_get")]
  public static extern int ms_errs_ERR_MSP_TOO_MANY_MODS_IN_MOD_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NO_COMMAS_IN_MOD_NAME_get")]
  public static extern int ms_errs_ERR_MSP_NO_COMMAS_IN_MOD_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_MODS_FILE_get")]
  public static extern int ms_errs_ERR_MSP_IN_MODS_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_DEFINITION_END_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_DEFINITION_END_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NO_SUCH_MOD_get")]
  public static extern int ms_errs_ERR_MSP_NO_SUCH_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ENZYME_FILE_FORMAT_get")]
  public static extern int ms_errs_ERR_MSP_ENZYME_FILE_FORMAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_ENZYME_TITLE_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_ENZYME_TITLE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ENZYME_DEFINITION_PROBLEM_get")]
  public static extern int ms_errs_ERR_MSP_ENZYME_DEFINITION_PROBLEM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ENZYME_TOO_MANY_RULES_get")]
  public static extern int ms_errs_ERR_MSP_ENZYME_TOO_MANY_RULES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_MASCOT_DAT_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_MASCOT_DAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_DB_USES_MISSING_RULE_get")]
  public static extern int ms_errs_ERR_MSP_DB_USES_MISSING_RULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_COMPILE_PARSE_RULE_get")]
  public static extern int ms_errs_ERR_MSP_COMPILE_PARSE_RULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NEED_1_EXP_IN_PARSE_RULE_get")]
  public static extern int ms_errs_ERR_MSP_NEED_1_EXP_IN_PARSE_RULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_MASCOT_DAT_DB_SECT_get")]
  public static extern int ms_errs_ERR_MSP_IN_MASCOT_DAT_DB_SECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_OPTIONS_SECTION_get")]
  public static extern int ms_errs_ERR_MSP_IN_OPTIONS_SECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_CLUSTER_SECTION_get")]
  public static extern int ms_errs_ERR_MSP_IN_CLUSTER_SECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_TOO_MANY_JOBS_get")]
  public static extern int ms_errs_ERR_MSP_CRON_TOO_MANY_JOBS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_PARSE_RULE_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_PARSE_RULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_PARSE_RULE_NO_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_PARSE_RULE_NO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_RULE_NO_ALREADY_DEFINED_get")]
  public static extern int ms_errs_ERR_MSP_RULE_NO_ALREADY_DEFINED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_QUOTE_IN_PARSE_RULE_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_QUOTE_IN_PARSE_RULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_PARSE_LEN_EXCEED_get")]
  public static extern int ms_errs_ERR_MSP_PARSE_LEN_EXCEED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IN_TAXONOMY_SECTION_get")]
  public static extern int ms_errs_ERR_MSP_IN_TAXONOMY_SECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INCOMPATIBLE_TAX_RULES_get")]
  public static extern int ms_errs_ERR_MSP_INCOMPATIBLE_TAX_RULES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MAX_PREFIX_REMOVES_get")]
  public static extern int ms_errs_ERR_MSP_MAX_PREFIX_REMOVES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MAX_SUFFIX_REMOVES_get")]
  public static extern int ms_errs_ERR_MSP_MAX_SUFFIX_REMOVES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MAX_TAX_NO_BREAKS_get")]
  public static extern int ms_errs_ERR_MSP_MAX_TAX_NO_BREAKS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_INVALID_CHAR_get")]
  public static extern int ms_errs_ERR_MSP_CRON_INVALID_CHAR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_INVALID_NUMBER_get")]
  public static extern int ms_errs_ERR_MSP_CRON_INVALID_NUMBER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_INVALID_STAR_get")]
  public static extern int ms_errs_ERR_MSP_CRON_INVALID_STAR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_COMMA_get")]
  public static extern int ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_COMMA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_MINUS_get")]
  public static extern int ms_errs_ERR_MSP_CRON_NO_NUM_BEFORE_MINUS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INVALID_PROCESSOR_LINE_get")]
  public static extern int ms_errs_ERR_MSP_INVALID_PROCESSOR_LINE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_PROCESSOR_NOT_IN_SET_get")]
  public static extern int ms_errs_ERR_MSP_PROCESSOR_NOT_IN_SET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SPECIFY_UNAVAILABLE_PROCESSOR_get")]
  public static extern int ms_errs_ERR_MSP_SPECIFY_UNAVAILABLE_PROCESSOR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TOO_MANY_PROCESSORS_get")]
  public static extern int ms_errs_ERR_MSP_TOO_MANY_PROCESSORS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TOO_MANY_TH_PROCESSORS_get")]
  public static extern int ms_errs_ERR_MSP_TOO_MANY_TH_PROCESSORS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_WWW_SECTION_get")]
  public static extern int ms_errs_ERR_MSP_WWW_SECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_DUP_TAXONOMYRULE_get")]
  public static extern int ms_errs_ERR_MSP_DUP_TAXONOMYRULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_WRONG_ICAT_FILTER_get")]
  public static extern int ms_errs_ERR_MSP_WRONG_ICAT_FILTER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_INVALID_get")]
  public static extern int ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_INVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_DEPENDS_get")]
  public static extern int ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_DEPENDS_get();

  /// <summary>
  /// Because these values are read at run time, a C# switch cannot use them as case labels, which
  /// must be compile-time constants; code that branches on an error code has to compare with if
  /// chains or look the value up in a dictionary filled from these readers.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_LOGGING_get")]
  public static extern int ms_errs_ERR_MSP_EXEC_AFTER_SEARCH_LOGGING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_REPORTBUILDERCOLARR_INVALID_get")]
  public static extern int ms_errs_ERR_MSP_REPORTBUILDERCOLARR_INVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_UNEXPECTED_LINE_OUT_OF_SECT_get")]
  public static extern int ms_errs_ERR_MSP_UNEXPECTED_LINE_OUT_OF_SECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_SECTION_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_SECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NO_REGEX_MATCH_get")]
  public static extern int ms_errs_ERR_MSP_NO_REGEX_MATCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_REGEX_ERROR_get")]
  public static extern int ms_errs_ERR_MSP_REGEX_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_COLOURSCHEME_INVALID_get")]
  public static extern int ms_errs_ERR_MSP_COLOURSCHEME_INVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_PERCOLATOR_USE_RT_OBSOLETE_get")]
  public static extern int ms_errs_ERR_MSP_PERCOLATOR_USE_RT_OBSOLETE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NO_LICENSE_FILE_get")]
  public static extern int ms_errs_ERR_MSP_NO_LICENSE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_DES_CHECKSUM_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_DES_CHECKSUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_LINE_CHECKSUM_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_LINE_CHECKSUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_NOT_YET_AVAIL_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_NOT_YET_AVAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_EXPIRED_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_EXPIRED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_INTERNAL_CONFIG_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_INTERNAL_CONFIG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LICENSE_LINE_INVALID_get")]
  public static extern int ms_errs_ERR_MSP_LICENSE_LINE_INVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_SYSTEM_FAILED_get")]
  public static extern int ms_errs_ERR_MSP_XML_SYSTEM_FAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_NO_ROOT_ELEMENT_get")]
  public static extern int ms_errs_ERR_MSP_XML_NO_ROOT_ELEMENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_TABLE_NOTFOUND_get")]
  public static extern int ms_errs_ERR_MSP_XML_TABLE_NOTFOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_FIELD_NOTFOUND_get")]
  public static extern int ms_errs_ERR_MSP_XML_FIELD_NOTFOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_INVALID_FIELD_FORMAT_get")]
  public static extern int ms_errs_ERR_MSP_XML_INVALID_FIELD_FORMAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_LOCAL_SCHEMA_NOT_STORED_get")]
  public static extern int ms_errs_ERR_MSP_XML_LOCAL_SCHEMA_NOT_STORED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_ELEMENT_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_XML_ELEMENT_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_MEMORY_ERROR_get")]
  public static extern int ms_errs_ERR_MSP_XML_MEMORY_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_FAILEDLOAD_get")]
  public static extern int ms_errs_ERR_MSP_XML_FAILEDLOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XML_FAILEDSAVE_get")]
  public static extern int ms_errs_ERR_MSP_XML_FAILEDSAVE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_TRANSMISSION_FAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_TRANSMISSION_FAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_INVALID_URL_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_INVALID_URL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MASCOT_NOT_RUNNING_get")]
  public static extern int ms_errs_ERR_MSP_MASCOT_NOT_RUNNING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CONFLICT_BETWEEN_MODS_get")]
  public static extern int ms_errs_ERR_MSP_CONFLICT_BETWEEN_MODS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_WRONG_MOD_VECTOR_get")]
  public static extern int ms_errs_ERR_MSP_WRONG_MOD_VECTOR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MOD_MUST_BE_VAR_get")]
  public static extern int ms_errs_ERR_MSP_MOD_MUST_BE_VAR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MALFORMED_PEPTIDE_get")]
  public static extern int ms_errs_ERR_MSP_MALFORMED_PEPTIDE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_DOUBLE_CHARGE_NOT_ALLOWED_get")]
  public static extern int ms_errs_ERR_MSP_DOUBLE_CHARGE_NOT_ALLOWED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NO_ENZYME_SET_get")]
  public static extern int ms_errs_ERR_MSP_NO_ENZYME_SET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_EMPTY_MOD_get")]
  public static extern int ms_errs_ERR_MSP_EMPTY_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LOOPLINKING_NOT_IMPLEMENTED_get")]
  public static extern int ms_errs_ERR_MSP_LOOPLINKING_NOT_IMPLEMENTED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_MULTI_PEPTIDE_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_MULTI_PEPTIDE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_MULTI_LINKS_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_MULTI_LINKS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_INVALID_LINK_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_INVALID_LINK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_VARMOD_CONFLICT_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_VARMOD_CONFLICT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_ET_MOD_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_ET_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_SL_MOD_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_SL_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MISSING_MONOLINK_MOD_get")]
  public static extern int ms_errs_ERR_MSP_MISSING_MONOLINK_MOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_NO_TITLE_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_NO_TITLE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_NO_COMMAS_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_NO_COMMAS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_WRONG_LINE_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_WRONG_LINE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_DEFINITION_END_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_DEFINITION_END_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_CONFLICT_PARENTS_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_CONFLICT_PARENTS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_INVALID_NODE_FILE_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_INVALID_NODE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TAXONOMY_MISSING_NODE_FILE_get")]
  public static extern int ms_errs_ERR_MSP_TAXONOMY_MISSING_NODE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LEGACY_DATA_NOT_AVAILABLE_get")]
  public static extern int ms_errs_ERR_MSP_LEGACY_DATA_NOT_AVAILABLE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LEGACY_DATA_WRONG_FORMAT_get")]
  public static extern int ms_errs_ERR_MSP_LEGACY_DATA_WRONG_FORMAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LEGACY_DATA_SQL_ERROR_get")]
  public static extern int ms_errs_ERR_MSP_LEGACY_DATA_SQL_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LEGACY_DATA_READ_ERROR_get")]
  public static extern int ms_errs_ERR_MSP_LEGACY_DATA_READ_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MSR_READING_FILE_get")]
  public static extern int ms_errs_ERR_MSP_MSR_READING_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MSR_CREATING_FILE_get")]
  public static extern int ms_errs_ERR_MSP_MSR_CREATING_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MSR_WRITING_FILE_get")]
  public static extern int ms_errs_ERR_MSP_MSR_WRITING_FILE_get();

  /// <summary>
  /// Reading any of these codes needs no session or other object: like every reader in the run it
  /// has no parameters and can be called before any wrapper exists.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INVALID_SESSION_ID_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INVALID_SESSION_ID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOT_ADMIN_SESSION_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOT_ADMIN_SESSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_USER_ID_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_USER_ID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_BAD_USER_NAME_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_BAD_USER_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_USERNAME_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_USERNAME_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_USERID_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_USERID_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_ID_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_ID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_BAD_GROUP_NAME_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_BAD_GROUP_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GROUPNAME_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GROUPNAME_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GROUPID_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GROUPID_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_SEC_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_SEC_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_USER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_USER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_GROUP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAIL_LOAD_GROUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_GROUP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_GROUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_USER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DEL_SPECIAL_USER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DISABLE_ADMIN_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DISABLE_ADMIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_RIGHTS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_RIGHTS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_FROM_GP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DEL_ADMIN_FROM_GP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_U_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_GROUP_NAME_U_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_U_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DUPE_USER_NAME_U_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_OLD_PW_INVALID_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_OLD_PW_INVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NO_GUEST_PWD_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NO_GUEST_PWD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_PASSWORD_TOO_SHORT_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_PASSWORD_TOO_SHORT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAIL_SAVE_SEC_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAIL_SAVE_SEC_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NO_RIGHTS_UPD_USR_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NO_RIGHTS_UPD_USR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INVALIDUSER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INVALIDUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INVALIDPASSWORD_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INVALIDPASSWORD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MISSINGSESSIONFILE_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MISSINGSESSIONFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SAVESESSIONFILE_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SAVESESSIONFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_TIMEDOUT_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_TIMEDOUT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DIFFERENTIPADDR_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DIFFERENTIPADDR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_PASSWORDEXPIRED_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_PASSWORDEXPIRED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOTLOGGEDIN_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOTLOGGEDIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INVALIDSESSION_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INVALIDSESSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOSAVEPARAMS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOSAVEPARAMS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SESSIONDESTROYED_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SESSIONDESTROYED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOCREATEGUEST_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOCREATEGUEST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_UPDATESESS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_UPDATESESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_ACCOUNT_DISABLED_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_ACCOUNT_DISABLED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOTNORMALUSER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOTNORMALUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SAMEPASSWORD_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SAMEPASSWORD_get();

  /// <summary>
  /// The readers that end in a digit are separate exports with identical signatures; the digit is
  /// part of each EntryPoint string and carries no meaning in this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT1_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT2_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT3_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT3_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT4_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_SPOOFATTEMPT4_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRAURL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRAURL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRA_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_FAILGETINTEGRA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INTEGRACONNFORMAT_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INTEGRACONNFORMAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDPW_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDPW_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDCO_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_INTEGRAINVALIDCO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_LOADSESSIONFILE_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_LOADSESSIONFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOT_INTEGRA_USER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOT_INTEGRA_USER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NOT_ENABLED_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NOT_ENABLED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_NO_INTEGRA_LOGIN_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_NO_INTEGRA_LOGIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SESSION_UTIME_FAIL_get")]
  public static extern int ms_errs_ERR_MSP_SESSION_UTIME_FAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_CMDLINE_CGI_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_CMDLINE_CGI_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_ADDUSER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_ADDUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DELUSER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DELUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_UPDATEUSER_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_UPDATEUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_UPDATEPW_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_UPDATEPW_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_ADDGROUP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_ADDGROUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_DELETEGROUP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_DELETEGROUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_UPDATEGROUP_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_UPDATEGROUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETALLGROUPIDS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETALLGROUPIDS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETGROUPOK_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETGROUPOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETGROUPFAIL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETGROUPFAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETUSEROK_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETUSEROK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETUSERFAIL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETUSERFAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDOK_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDFAIL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETUSERFROMIDFAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETALLUSERIDS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETALLUSERIDS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDOK_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDFAIL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETGROUPFROMIDFAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETPERMTASKSOK_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETPERMTASKSOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETPERMTASKSFAIL_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETPERMTASKSFAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_UPDATEALLSESSFILES_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_UPDATEALLSESSFILES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS1_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS2_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS3_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_GETINTEGRAUSERS3_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW1_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW2_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW3_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRAPW3_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO1_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO2_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_VALIDATEINTEGRACO2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MSSESSIONCTOR_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MSSESSIONCTOR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MSSESSCOOKIE_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MSSESSCOOKIE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_LOADINGSESS_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_LOADINGSESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MSSESSLOGIN_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MSSESSLOGIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MSSESSINTEGRA_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MSSESSINTEGRA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SECURITY_MSSESSRESULTSPERM_get")]
  public static extern int ms_errs_ERR_MSP_SECURITY_MSSESSRESULTSPERM_get();

  /// <summary>
  /// These quantitation-related readers keep the same shape. A managed wrapper that caches them in
  /// static fields would fix each value at first access for the life of the process.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_FAILEDLOAD_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_FAILEDLOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_FAILEDSAVE_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_FAILEDSAVE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_HELPER_FAILEDINIT_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_HELPER_FAILEDINIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANTITATION_FAILEDINIT_get")]
  public static extern int ms_errs_ERR_MSP_QUANTITATION_FAILEDINIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANTITATION_NOMETHOD_get")]
  public static extern int ms_errs_ERR_MSP_QUANTITATION_NOMETHOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANTITATION_BADMETHOD_get")]
  public static extern int ms_errs_ERR_MSP_QUANTITATION_BADMETHOD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANTITATION_BADCOMPONENT_get")]
  public static extern int ms_errs_ERR_MSP_QUANTITATION_BADCOMPONENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_FAILEDINIT_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_FAILEDINIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_NORM_NO_SUM_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_NORM_NO_SUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_NORM_UNIMP_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_NORM_UNIMP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_PROTWEIGH_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_PROTWEIGH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_PROTR_UNIM_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_PROTR_UNIM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_COMPONENTS_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_COMPONENTS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS2QUANTITATION_QUERY_SECS_get")]
  public static extern int ms_errs_ERR_MSP_MS2QUANTITATION_QUERY_SECS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CUSTQUANT_FAILEDINIT_get")]
  public static extern int ms_errs_ERR_MSP_CUSTQUANT_FAILEDINIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CUSTQUANT_PROTR_UNIM_get")]
  public static extern int ms_errs_ERR_MSP_CUSTQUANT_PROTR_UNIM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_NEW_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_NEW_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_DROP_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANTITATION_HITREF_DROP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANTITATION_FAILEDINIT_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANTITATION_FAILEDINIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_GET_COMBINED_LIMITS_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_GET_COMBINED_LIMITS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_RTOFFSET_DIFF_FRACT_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_RTOFFSET_DIFF_FRACT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGN_INDEX_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGN_INDEX_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_INVALID_PROJECT_ID_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_INVALID_PROJECT_ID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_LOAD_PROJECT_ID_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_LOAD_PROJECT_ID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN1_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN2_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_BIN2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_RT_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_INVALID_RT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_SAX_STATE_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_SAX_STATE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_SAX_ELEMENT_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_SAX_ELEMENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_XML_PARSE_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_XML_PARSE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_NO_EST_WIDTH_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_NO_EST_WIDTH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_CDB_BYTES_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_CDB_BYTES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_CDB_VERSION_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_CDB_VERSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_CDB_MISSING_KEY_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_CDB_MISSING_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGIN_CALCFRM_get")]
  public static extern int ms_errs_ERR_MSP_MS1QUANT_TIME_ALIGIN_CALCFRM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_UMOD_FAILEDLOAD_get")]
  public static extern int ms_errs_ERR_MSP_UMOD_FAILEDLOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_UMOD_FAILEDSAVE_get")]
  public static extern int ms_errs_ERR_MSP_UMOD_FAILEDSAVE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XMLSCHEMA_FAILEDLOAD_get")]
  public static extern int ms_errs_ERR_MSP_XMLSCHEMA_FAILEDLOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XMLSCHEMA_FAILEDSAVE_get")]
  public static extern int ms_errs_ERR_MSP_XMLSCHEMA_FAILEDSAVE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_ENDIAN_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_ENDIAN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_OUTOFMEMORY_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_OUTOFMEMORY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_BUFTOOSMALL_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_BUFTOOSMALL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_INVALIDDATA_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_INVALIDDATA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_UNKNOWN_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_UNKNOWN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_LENGTHDIFFERS_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_LENGTHDIFFERS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_UNCOMPRESSEDDATATOOLONG_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_UNCOMPRESSEDDATATOOLONG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_ZEROLENGTH_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_ZEROLENGTH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_VERSIONERROR_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_VERSIONERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_NOTSTREAMING_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_NOTSTREAMING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_STREAMERROR_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_STREAMERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_COMPRESSEDDATATOOLONG_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_COMPRESSEDDATATOOLONG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_ZIP_INVALID_STREAMING_MODE_get")]
  public static extern int ms_errs_ERR_MSP_ZIP_INVALID_STREAMING_MODE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INST_INVALIDCPUINFO_get")]
  public static extern int ms_errs_ERR_MSP_INST_INVALIDCPUINFO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INST_MISSINGDATABASE_get")]
  public static extern int ms_errs_ERR_MSP_INST_MISSINGDATABASE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INST_FAILADDPARSERULE_get")]
  public static extern int ms_errs_ERR_MSP_INST_FAILADDPARSERULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_INST_CANTGETHOSTNAME_get")]
  public static extern int ms_errs_ERR_MSP_INST_CANTGETHOSTNAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_WEBAUTHERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_WEBAUTHERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_VERSIONERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_VERSIONERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_MISSINGLOGINERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_MISSINGLOGINERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_MISSINGLOGININFO_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_MISSINGLOGININFO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINPARSERERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINPARSERERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINPARSERERRORINT_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINPARSERERRORINT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINSERVERERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINSERVERERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINSERVERERRORINT_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINSERVERERRORINT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_LOGINERRORINT_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_LOGINERRORINT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_CHANGEPASSWORDDISABLED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_CHANGEPASSWORDDISABLED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_OPENOUTPUTFILEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_OPENOUTPUTFILEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_WRITEOUTPUTFILEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_WRITEOUTPUTFILEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_RELOGINFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_RELOGINFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETPROXYFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETPROXYFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETPROXYUSERNAMEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETPROXYUSERNAMEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETPROXYPASSWORDFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETPROXYPASSWORDFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETHTTPUSERNAMEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETHTTPUSERNAMEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETHTTPPASSWORDFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETHTTPPASSWORDFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SETREDIRECTFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SETREDIRECTFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_NORESPONSE_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_NORESPONSE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_QUERYSTATUSFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_QUERYSTATUSFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_OPENSESSIONFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_OPENSESSIONFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_OPENCONNECTIONFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_OPENCONNECTIONFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_OPENREQUESTFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_OPENREQUESTFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_CLOSESESSIONFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_CLOSESESSIONFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_CLOSECONNECTIONFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_CLOSECONNECTIONFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_CLOSEREQUESTFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_CLOSEREQUESTFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_ABORTEDBYUSER_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_ABORTEDBYUSER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_MAXCONECTIONSFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_MAXCONECTIONSFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_MAXCONECTIONS10FAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_MAXCONECTIONS10FAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_READRESPONSEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_READRESPONSEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SENDREQUESTFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SENDREQUESTFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_QUERYDATAFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_QUERYDATAFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_READDATAFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_READDATAFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_GETPROXYFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_GETPROXYFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_BADHTTPSTATUS_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_BADHTTPSTATUS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_ERROR_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_ERROR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_SESSIONALREADYOPEN_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_SESSIONALREADYOPEN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_GETRESULTSFILENAME_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_GETRESULTSFILENAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_DOWNLOADFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_DOWNLOADFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_HEADERFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_HEADERFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_GETSEARCHSTAGE_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_GETSEARCHSTAGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_OPENFAILED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_OPENFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_READFAILED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_READFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_INVALIDFORMAT_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_INVALIDFORMAT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_SIGNATUREINVALID_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_SIGNATUREINVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_DATAOFFSETINVALID_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_DATAOFFSETINVALID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_FILESEEKFAILED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_FILESEEKFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_INVALIDVERSION_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_INVALIDVERSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_INVALIDSTREAMID_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_INVALIDSTREAMID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_INVALIDSTREAMPOSITION_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_INVALIDSTREAMPOSITION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_DUPLICATESTREAMID_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_DUPLICATESTREAMID_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_WRITEFAILED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_WRITEFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_STREAMNOTFOUND_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_STREAMNOTFOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_WRITETRUNCATED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_WRITETRUNCATED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_MODIFYREADONLYMODE_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_MODIFYREADONLYMODE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_MODIFYCLOSED_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_MODIFYCLOSED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_UNINITIALISEDSTREAM_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_UNINITIALISEDSTREAM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_SLREF_UPDATE_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_SLREF_UPDATE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CACHE_PROT_NUMPEPTIDES_RELOAD_get")]
  public static extern int ms_errs_ERR_MSP_CACHE_PROT_NUMPEPTIDES_RELOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_HTTP_XMLUPLOADFAILED_get")]
  public static extern int ms_errs_ERR_MSP_HTTP_XMLUPLOADFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MSP_INVALID_LINE_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MSP_INVALID_LINE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MSP_MISSING_PARAMETER_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MSP_MISSING_PARAMETER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MSP_NO_SPECTRA_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MSP_NO_SPECTRA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MSP_NO_CREATE_CDB_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MSP_NO_CREATE_CDB_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MSP_INCONSISTENT_MODS_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MSP_INCONSISTENT_MODS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_FAILED_TO_LOAD_ENTRY_get")]
  public static extern int ms_errs_ERR_MSP_NIST_FAILED_TO_LOAD_ENTRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_SAVE_ZERO_SPECTRA_get")]
  public static extern int ms_errs_ERR_MSP_NIST_SAVE_ZERO_SPECTRA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_NO_PEAKS_IN_SPECTRUM_get")]
  public static extern int ms_errs_ERR_MSP_NIST_NO_PEAKS_IN_SPECTRUM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_CANNOT_ANNOTATE_PEAK_get")]
  public static extern int ms_errs_ERR_MSP_NIST_CANNOT_ANNOTATE_PEAK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_INDEX_OUT_OF_RANGE_get")]
  public static extern int ms_errs_ERR_MSP_NIST_INDEX_OUT_OF_RANGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_NO_PRECURSOR_MZ_VALUE_get")]
  public static extern int ms_errs_ERR_MSP_NIST_NO_PRECURSOR_MZ_VALUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_NIST_MODIFICATION_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_NIST_MODIFICATION_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_XHUNTER_WRONG_FORMAT_get")]
  public static extern int ms_errs_ERR_MSP_XHUNTER_WRONG_FORMAT_get();

  /// <summary>
  /// RESFILE readers drop the MSP infix; names are kept exactly as the native exports spell them,
  /// since the attribute names each symbol explicitly.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESFILE_INVALID_DB_TYPE_get")]
  public static extern int ms_errs_ERR_RESFILE_INVALID_DB_TYPE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESFILE_LINKED_SITES_get")]
  public static extern int ms_errs_ERR_RESFILE_LINKED_SITES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESFILE_LOOPLINKED_SITES_get")]
  public static extern int ms_errs_ERR_RESFILE_LOOPLINKED_SITES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESFILE_MISSING_QEXP_get")]
  public static extern int ms_errs_ERR_RESFILE_MISSING_QEXP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_RESFILE_FUTURE_VERSION_get")]
  public static extern int ms_errs_ERR_RESFILE_FUTURE_VERSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SL_SCORING_MODEL_FAIL_get")]
  public static extern int ms_errs_ERR_MSP_SL_SCORING_MODEL_FAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_SL_SCORING_MODEL_WARN_get")]
  public static extern int ms_errs_ERR_MSP_SL_SCORING_MODEL_WARN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_ET_get")]
  public static extern int ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_ET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CLOSEST_FDR_FOR_ET_get")]
  public static extern int ms_errs_ERR_MSP_CLOSEST_FDR_FOR_ET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_DIFFERENT_1ST_PASS_THR_ET_get")]
  public static extern int ms_errs_ERR_MSP_DIFFERENT_1ST_PASS_THR_ET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_FIRST_PASS_get")]
  public static extern int ms_errs_ERR_MSP_TARGET_FDR_FAILED_FOR_FIRST_PASS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CLOSEST_FDR_FOR_FIRST_PASS_get")]
  public static extern int ms_errs_ERR_MSP_CLOSEST_FDR_FOR_FIRST_PASS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_CDB_MATCH_STREAM_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_CDB_MATCH_STREAM_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_CDB_MISSING_KEY_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_CDB_MISSING_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_MISSING_COMPONENT_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_MISSING_COMPONENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_FAIL_LOAD_PEPTIDE_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_FAIL_LOAD_PEPTIDE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_EMPTY_REF_ACCESSION_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_EMPTY_REF_ACCESSION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_ACCESSION_NOT_FOUND_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_ACCESSION_NOT_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_INVALID_REF_AMOUNT_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_INVALID_REF_AMOUNT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_QUANT_FAIL_LOAD_MATCH_get")]
  public static extern int ms_errs_ERR_MSP_QUANT_FAIL_LOAD_MATCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_FAILEDLOAD_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_FAILEDLOAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_CROSSLINKING_FAILEDSAVE_get")]
  public static extern int ms_errs_ERR_MSP_CROSSLINKING_FAILEDSAVE_get();

  /// <summary>
  /// IMPUTATION readers include DEBUG and PROGRESS variants; all are parameterless int readers, and
  /// the suffixes carry no meaning in this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_FAIL_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_FAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_WARNING_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_WARNING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_DEBUG1_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_DEBUG1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_DEBUG2_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_DEBUG2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_DEBUG3_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_DEBUG3_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_CONSTRUCTOR_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_CONSTRUCTOR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_VARIABLE_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_VARIABLE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PROTEIN_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PROTEIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PEPTIDE_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_NO_RATIOS_PEPTIDE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_NO_TIMES_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_NO_TIMES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_EMPTY_DATA_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_EMPTY_DATA_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_KNN_BLANK_ROW_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_KNN_BLANK_ROW_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_FIXED_PROGRESS_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_FIXED_PROGRESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_AVERAGE_PROGRESS_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_AVERAGE_PROGRESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_KNN_PROGRESS_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_KNN_PROGRESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_IMPUTATION_MISSFOR_PROGRESS_get")]
  public static extern int ms_errs_ERR_MSP_IMPUTATION_MISSFOR_PROGRESS_get();

  /// <summary>
  /// Last reader of the error-code run; it returns whatever int the loaded library defines for this
  /// name, like every reader before it.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_errs_ERR_MSP_LASTONE_get")]
  public static extern int ms_errs_ERR_MSP_LASTONE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_SWIGUpcast")]
  public static extern IntPtr ms_libraryoptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_libraryoptions")]
  public static extern void delete_ms_libraryoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_libraryoptions__SWIG_0")]
  public static extern IntPtr new_ms_libraryoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_libraryoptions__SWIG_1")]
  public static extern IntPtr new_ms_libraryoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_defaultValues")]
  public static extern void ms_libraryoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_copyFrom")]
  public static extern void ms_libraryoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_isSectionAvailable")]
  public static extern bool ms_libraryoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_setSectionAvailable")]
  public static extern void ms_libraryoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Tolerances are keyed by a string and carried as double; PPM and Da each have their own getter
  /// and setter, with the key before the value in both setters.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getToleranceInPPM")]
  public static extern double ms_libraryoptions_getToleranceInPPM(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_setToleranceInPPM")]
  public static extern void ms_libraryoptions_setToleranceInPPM(HandleRef jarg1, string jarg2, double jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getToleranceInDa")]
  public static extern double ms_libraryoptions_getToleranceInDa(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_setToleranceInDa")]
  public static extern void ms_libraryoptions_setToleranceInDa(HandleRef jarg1, string jarg2, double jarg3);

  /// <summary>
  /// Reference lookups take a string key and return strings; both getters read by the same kind of
  /// key.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getReferenceFasta")]
  public static extern string ms_libraryoptions_getReferenceFasta(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getReferenceFastaTaxonomyTitle")]
  public static extern string ms_libraryoptions_getReferenceFastaTaxonomyTitle(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Three string parameters after the handle, all of one type, so their order must match native
  /// code exactly; the compiler cannot catch a swap.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_setReferenceFasta")]
  public static extern void ms_libraryoptions_setReferenceFasta(HandleRef jarg1, string jarg2, string jarg3, string jarg4);

  /// <summary>
  /// Drops by string key, while getLibraryName below reads by int index; a caller that removes by
  /// name and then iterates by index should read getNumberOfLibraries again first.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_dropSpectralLibrary")]
  public static extern void ms_libraryoptions_dropSpectralLibrary(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getNumberOfLibraries")]
  public static extern int ms_libraryoptions_getNumberOfLibraries(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_libraryoptions_getLibraryName")]
  public static extern string ms_libraryoptions_getLibraryName(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Destructor for ms_log. Any wrapper built only from an address returned by another call has to
  /// be given the right cMemoryOwn value, since this call is reached only when that flag is true.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_log")]
  public static extern void delete_ms_log(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_log_getLoggingLevel")]
  public static extern int ms_log_getLoggingLevel(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_log_willMessageBeLogged")]
  public static extern bool ms_log_willMessageBeLogged(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Instance call with two extra arguments, an int and a second handle, returning text. The
  /// leading underscore in the name is kept as in the native export.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log__lookUpMsg")]
  public static extern string ms_log__lookUpMsg(HandleRef jarg1, int jarg2, HandleRef jarg3);

  /// <summary>
  /// Severity and source are looked up per int and returned as int; messageSourceAsText and
  /// severityAsText on ms_loggingmonitor turn ints of this kind into text.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_getMessageSeverity")]
  public static extern int ms_log_getMessageSeverity(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_log_getMessageSource")]
  public static extern int ms_log_getMessageSource(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Opens the run of parameterless LOGMSG readers on ms_log. Their int results share a type with
  /// the argument of getMessageSeverity and getMessageSource above, so a value read here can be
  /// passed straight into those calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG1_NUM_PROCESSOR_GROUPS_get")]
  public static extern int ms_log_LOGMSG_DBG1_NUM_PROCESSOR_GROUPS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_HWLOC_TREE_get")]
  public static extern int ms_log_LOGMSG_DBG3_HWLOC_TREE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_HWLOC_GROUPS_get")]
  public static extern int ms_log_LOGMSG_DBG3_HWLOC_GROUPS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_AUTO_DETECT_NUM_THREAD_get")]
  public static extern int ms_log_LOGMSG_DBG3_AUTO_DETECT_NUM_THREAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_CALL_GET_CHIP_MFCTR_get")]
  public static extern int ms_log_LOGMSG_DBG3_CALL_GET_CHIP_MFCTR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_PROCESSOR_NAME_get")]
  public static extern int ms_log_LOGMSG_DBG3_PROCESSOR_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_BINDING_PROCESSORS_get")]
  public static extern int ms_log_LOGMSG_DBG3_BINDING_PROCESSORS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG3_BINDING_THREAD_get")]
  public static extern int ms_log_LOGMSG_DBG3_BINDING_THREAD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_NUM_CONFIG_MISMATCH_get")]
  public static extern int ms_log_LOGMSG_DBG2_NUM_CONFIG_MISMATCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_NUM_ONLINE_MISMATCH_get")]
  public static extern int ms_log_LOGMSG_DBG2_NUM_ONLINE_MISMATCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_NUM_ON_SYS_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_NUM_ON_SYS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_NUM_AVAIL_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_NUM_AVAIL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_NUM_GROUPS_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_NUM_GROUPS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_NAME_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_PROC_AFFINITY_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_PROC_AFFINITY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_USE_PROCESSES_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_USE_PROCESSES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_NUM_PHYSICAL_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_NUM_PHYSICAL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_LOGI_PER_PHYS_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_LOGI_PER_PHYS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_CORE_PER_PHYS_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_CORE_PER_PHYS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_GETAUTODETECT_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_GETAUTODETECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_MT_NAME_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_MT_NAME_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_MT_STATUS_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_MT_STATUS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_TABLE_TITLE_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_TABLE_TITLE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_DBG2_CPU_INF_TABLE_LINE_get")]
  public static extern int ms_log_LOGMSG_DBG2_CPU_INF_TABLE_LINE_get();

  /// <summary>
  /// Name prefixes such as DBG1, DBG2, DBG3 and INST are part of the exported names and are kept as
  /// they stand; this layer attaches no meaning to them.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_LOGICALPERPHYSICALCPU_get")]
  public static extern int ms_log_LOGMSG_INST_LOGICALPERPHYSICALCPU_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_NUMTHREADS_get")]
  public static extern int ms_log_LOGMSG_INST_NUMTHREADS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_NOTMASCOTDATOK_get")]
  public static extern int ms_log_LOGMSG_INST_NOTMASCOTDATOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_MASCOTDATOK_get")]
  public static extern int ms_log_LOGMSG_INST_MASCOTDATOK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_APPENDTAXONOMY_get")]
  public static extern int ms_log_LOGMSG_INST_APPENDTAXONOMY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_ADDINGDATABASE_get")]
  public static extern int ms_log_LOGMSG_INST_ADDINGDATABASE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGEDBTAXONOMY_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGEDBTAXONOMY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_APPENDPARSERULE_get")]
  public static extern int ms_log_LOGMSG_INST_APPENDPARSERULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_ADDOPTIONSSECTION_get")]
  public static extern int ms_log_LOGMSG_INST_ADDOPTIONSSECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_SETOPTIONSSECTION_get")]
  public static extern int ms_log_LOGMSG_INST_SETOPTIONSSECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CLUSTERSECTION_get")]
  public static extern int ms_log_LOGMSG_INST_CLUSTERSECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_NOSUBCLUSTERSET_get")]
  public static extern int ms_log_LOGMSG_INST_NOSUBCLUSTERSET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGEPARSERULE_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGEPARSERULE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_SAVEDPOSTINSTALLFILE_get")]
  public static extern int ms_log_LOGMSG_INST_SAVEDPOSTINSTALLFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_FAILSAVEPOSTINSTALLFILE_get")]
  public static extern int ms_log_LOGMSG_INST_FAILSAVEPOSTINSTALLFILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_REMOVEOPTIONSSECTION_get")]
  public static extern int ms_log_LOGMSG_INST_REMOVEOPTIONSSECTION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGEPERCOLATORFEATS_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGEPERCOLATORFEATS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGEPROTFAMILYSWITCH_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGEPROTFAMILYSWITCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGEPERCOLATORUSERT_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGEPERCOLATORUSERT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGESPLITNUMOFQUERIES_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGESPLITNUMOFQUERIES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGESPLITDATAFILESIZE_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGESPLITDATAFILESIZE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_INST_CHANGERESULTSCACHE_get")]
  public static extern int ms_log_LOGMSG_INST_CHANGERESULTSCACHE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_HTTP_URLSTRING_get")]
  public static extern int ms_log_LOGMSG_HTTP_URLSTRING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_HTTP_QUERYSTATUSRESULT_get")]
  public static extern int ms_log_LOGMSG_HTTP_QUERYSTATUSRESULT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_HTTP_MAXCONECTIONSFAILED_get")]
  public static extern int ms_log_LOGMSG_HTTP_MAXCONECTIONSFAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_HTTP_MAXCONECTIONS10FAILED_get")]
  public static extern int ms_log_LOGMSG_HTTP_MAXCONECTIONS10FAILED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_HTTP_GETRETURNSTRING_get")]
  public static extern int ms_log_LOGMSG_HTTP_GETRETURNSTRING_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_CUSTQUANT_ADD_QUANT_KEY_get")]
  public static extern int ms_log_LOGMSG_CUSTQUANT_ADD_QUANT_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_CUSTQUANT_REMOVE_ALL_KEY_get")]
  public static extern int ms_log_LOGMSG_CUSTQUANT_REMOVE_ALL_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_CUSTQUANT_REMOVE_KEY_get")]
  public static extern int ms_log_LOGMSG_CUSTQUANT_REMOVE_KEY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_START_UPDATE_PROT_MATCHES_get")]
  public static extern int ms_log_LOGMSG_QUANT_START_UPDATE_PROT_MATCHES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_FINISH_UPDATE_PROT_MATCHES_get")]
  public static extern int ms_log_LOGMSG_QUANT_FINISH_UPDATE_PROT_MATCHES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_START_CALC_COMPLETE_get")]
  public static extern int ms_log_LOGMSG_QUANT_START_CALC_COMPLETE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_FINISH_CALC_COMPLETE_get")]
  public static extern int ms_log_LOGMSG_QUANT_FINISH_CALC_COMPLETE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_START_LOAD_CDB_get")]
  public static extern int ms_log_LOGMSG_QUANT_START_LOAD_CDB_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_FINISH_LOAD_CDB_get")]
  public static extern int ms_log_LOGMSG_QUANT_FINISH_LOAD_CDB_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_LOAD_PEP_STATUS_MATCHES_get")]
  public static extern int ms_log_LOGMSG_QUANT_LOAD_PEP_STATUS_MATCHES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_LOADING_MATCHES_get")]
  public static extern int ms_log_LOGMSG_QUANT_LOADING_MATCHES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_UPDATING_PEP_EVIDENCE_get")]
  public static extern int ms_log_LOGMSG_QUANT_UPDATING_PEP_EVIDENCE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_REAPPLY_THRESHOLDS_get")]
  public static extern int ms_log_LOGMSG_QUANT_REAPPLY_THRESHOLDS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_UPDATE_EXCLUDED_MATCHES_get")]
  public static extern int ms_log_LOGMSG_QUANT_UPDATE_EXCLUDED_MATCHES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_CALC_COMPLETE_ON_MERGED_get")]
  public static extern int ms_log_LOGMSG_QUANT_CALC_COMPLETE_ON_MERGED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_REMATCHING_INFERRED_get")]
  public static extern int ms_log_LOGMSG_QUANT_REMATCHING_INFERRED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_get")]
  public static extern int ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_LESSTHAN_get")]
  public static extern int ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_LESSTHAN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_GREATHAN_get")]
  public static extern int ms_log_LOGMSG_QUANT_EXCLUDING_PEPTIDE_GREATHAN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_REMOVE_MATCH_NO_EVIDENCE_get")]
  public static extern int ms_log_LOGMSG_QUANT_REMOVE_MATCH_NO_EVIDENCE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_REMOVE_INFERRED_MATCH_get")]
  public static extern int ms_log_LOGMSG_QUANT_REMOVE_INFERRED_MATCH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_ADDING_PROTEIN_HIT_get")]
  public static extern int ms_log_LOGMSG_QUANT_ADDING_PROTEIN_HIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_ADDED_PROTEIN_HIT_get")]
  public static extern int ms_log_LOGMSG_QUANT_ADDED_PROTEIN_HIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_OPENING_CACHE_FILE_get")]
  public static extern int ms_log_LOGMSG_QUANT_OPENING_CACHE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_CLOSING_CACHE_FILE_get")]
  public static extern int ms_log_LOGMSG_QUANT_CLOSING_CACHE_FILE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_START_REORDER_AFTER_MERGE_get")]
  public static extern int ms_log_LOGMSG_QUANT_START_REORDER_AFTER_MERGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_FINISH_REORDER_AFTER_MERGE_get")]
  public static extern int ms_log_LOGMSG_QUANT_FINISH_REORDER_AFTER_MERGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_MERGE_COMPONENT_INCONSIST_get")]
  public static extern int ms_log_LOGMSG_QUANT_MERGE_COMPONENT_INCONSIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_MERGE_COMPONENT_DUPE_FI_get")]
  public static extern int ms_log_LOGMSG_QUANT_MERGE_COMPONENT_DUPE_FI_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_MERGE_COMPONENT_SUCCESS_get")]
  public static extern int ms_log_LOGMSG_QUANT_MERGE_COMPONENT_SUCCESS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE_get")]
  public static extern int ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_RT_OFFSET_LOOKUP_get")]
  public static extern int ms_log_LOGMSG_QUANT_RT_OFFSET_LOOKUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE1_get")]
  public static extern int ms_log_LOGMSG_QUANT_TIME_ALIGN_INDEX_MZ_RANGE1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_MATRIX_OUTPUT_VALS_get")]
  public static extern int ms_log_LOGMSG_MATRIX_OUTPUT_VALS_get();

  /// <summary>
  /// AAHELPER readers follow with the same parameterless shape; each is a distinct export, so
  /// adding one means adding both the DllImport attribute and a native symbol with exactly that
  /// name.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_NUM_FRAGMENTS_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_NUM_FRAGMENTS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_REGULAR_ION_REJECT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_REGULAR_ION_REJECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_REGULAR_ION_ADD_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_REGULAR_ION_ADD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_REJECT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_REJECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_ADD_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_REGULAR_PRIME_ION_ADD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_REJECT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_REJECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_ADD_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_IMMONIUM_ION_ADD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_INTERNAL_ION_REJECT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_INTERNAL_ION_REJECT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_INTERNAL_ION_ADD_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_INTERNAL_ION_ADD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CROSSLINKED_START_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CROSSLINKED_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_MULTINL_INDICES_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_MULTINL_INDICES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_MASTER_NL_VALS_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_MASTER_NL_VALS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_TOTAL_NL_VALS_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_TOTAL_NL_VALS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CUMULATIVE_MASS_NL_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CUMULATIVE_MASS_NL_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_SERIES_PARAMS_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_SERIES_PARAMS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_MAX_REACHED_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_MAX_REACHED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_PRIME_RES_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_PRIME_RES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_RESIDUE_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_D_RESIDUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_V_RESIDUE_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_V_RESIDUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_PRIME_RES_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_PRIME_RES_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_RESIDUE_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CALC_MASS_SKIP_W_RESIDUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_ETMOD_LOOKUP_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_ETMOD_LOOKUP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_INIT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_INIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_ANYCHNG_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_SETUP_FROM_PRE2_2_ANYCHNG_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_START_FRAGMENTS_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_START_FRAGMENTS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CROSSLINKED_END_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CROSSLINKED_END_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_SET_QUANT_COMPONENT_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_SET_QUANT_COMPONENT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_MASSES_VALUE_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_MASSES_VALUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_MOD_DELTA_AT_SITE_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_MOD_DELTA_AT_SITE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_LINKER_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_LINKER_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_MONOLINK_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_INIT_VARMOD_IS_MONOLINK_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_AAHELPER_CFR_LOOPLINKING_MASK_get")]
  public static extern int ms_log_LOGMSG_AAHELPER_CFR_LOOPLINKING_MASK_get();

  /// <summary>
  /// The PROTINFER readers here have some of the longest names in the file; each EntryPoint must
  /// match the exported symbol character for character, because the attribute names it explicitly
  /// rather than taking the method name.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_FAMILY_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_FAMILY_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_FAMILY_QUEUE_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_FAMILY_QUEUE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_FAMILY_REP_SEQS_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_FAMILY_REP_SEQS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_PEPTIDE_MATRIX_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_PEPTIDE_MATRIX_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_FAMILY_END_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_FAMILY_END_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_PARENT_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_PARENT_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_LEAD_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_SAMESET_LEAD_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_DISCARDED_SL_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_DISCARDED_SL_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_MEMBER_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_MEMBER_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_LEAD_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_LEAD_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_SUBSET_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_ELIMINATION_SUBSET_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_FREE_COUNT_ZERO_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_FREE_COUNT_ZERO_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_NEXT_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_NEXT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_SUPERSET_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_ELIMINATE_INTERSECTIONS_SUPERSET_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_EMPTY_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_EMPTY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_LIST_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_SUPERSET_LIST_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_KEEP_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_CHOOSE_NEXT_KEEP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_KEEP_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_KEEP_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_DISCARD_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_REMOVE_CONFLICTING_DISCARD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATE_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATED_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_CREATED_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NO_PROTEINS_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NO_PROTEINS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MINPROTEINSCORE_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MINPROTEINSCORE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MAXHITS_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_MAXHITS_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTPEPLEN_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTPEPLEN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTSIGPEPLEN_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_LONGESTSIGPEPLEN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SUBSET_STARTS_NEW_HIT_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SUBSET_STARTS_NEW_HIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_CHECKBOLD_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_REMOVE_CHECKBOLD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NEXT_PROTEIN_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_NEXT_PROTEIN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_DONE_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SORT_BY_SCORE_DONE_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_MATCHES_SUBSET_START_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_MATCHES_SUBSET_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_END_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_FIND_MATCHES_PROTEIN_END_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_CLUSTER_FROM_ACC_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_CLUSTER_FROM_ACC_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FROM_ACC_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FROM_ACC_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_SINGLETON_FROM_ACC_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_SINGLETON_FROM_ACC_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PEPSUM_GETHIT_get")]
  public static extern int ms_log_LOGMSG_PEPSUM_GETHIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_NUM_PEPTIDES_IN_FAMILY_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_NUM_PEPTIDES_IN_FAMILY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_PULL_IN_get")]
  public static extern int ms_log_LOGMSG_PROTINFER_GROUP_FAMILY_PULL_IN_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_QUANT_HELPER_TEST_REQUIRED_get")]
  public static extern int ms_log_LOGMSG_QUANT_HELPER_TEST_REQUIRED_get();

  /// <summary>
  /// REPORT_FUNCTION readers with ARGS1 to ARGS4 suffixes are four separate exports, not overloads;
  /// each returns its own int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_CALLED_BY_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_CALLED_BY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS1_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS1_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS2_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS2_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS3_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS3_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS4_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_ENTRY_WITH_ARGS4_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_EXIT_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_EXIT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_REPORT_FUNCTION_EXIT_WITH_get")]
  public static extern int ms_log_LOGMSG_REPORT_FUNCTION_EXIT_WITH_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_RESFILE_APPEND_get")]
  public static extern int ms_log_LOGMSG_RESFILE_APPEND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THRESHOLD_FOR_FIRST_PASS_FDR_get")]
  public static extern int ms_log_LOGMSG_GET_THRESHOLD_FOR_FIRST_PASS_FDR_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THRESHOLD_FOR_FDR_FOR_ET_get")]
  public static extern int ms_log_LOGMSG_GET_THRESHOLD_FOR_FDR_FOR_ET_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THR_LOOP_BODY_START_get")]
  public static extern int ms_log_LOGMSG_GET_THR_LOOP_BODY_START_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THR_LOOP_BODY_ZERO_COUNT_get")]
  public static extern int ms_log_LOGMSG_GET_THR_LOOP_BODY_ZERO_COUNT_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THR_LOOP_BODY_MIN_FOUND_get")]
  public static extern int ms_log_LOGMSG_GET_THR_LOOP_BODY_MIN_FOUND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_GET_THR_REACH_COND_get")]
  public static extern int ms_log_LOGMSG_GET_THR_REACH_COND_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_NON_DEFAULT_HOMOLOGY_THRESHOLD_get")]
  public static extern int ms_log_LOGMSG_NON_DEFAULT_HOMOLOGY_THRESHOLD_get();

  [DllImport("msparser", EntryPoint="CSharp_ms_log_LOGMSG_MSR2DAT28_SQL_TRACING_get")]
  public static extern int ms_log_LOGMSG_MSR2DAT28_SQL_TRACING_get();

  /// <summary>
  /// Destructor for ms_logger, the type the director entry point further down ties to managed
  /// callbacks; the delegates registered there may be called by native code until this has run, so
  /// they must stay reachable at least that long.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_logger")]
  public static extern void delete_ms_logger(HandleRef jarg1);

  /// <summary>
  /// Constructor forms: SWIG_0 takes one uint, SWIG_1 none. A value above 2147483647 fits a uint
  /// but not an int, so it has to be passed as uint rather than cast through int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_logger__SWIG_0")]
  public static extern IntPtr new_ms_logger__SWIG_0(uint jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_logger__SWIG_1")]
  public static extern IntPtr new_ms_logger__SWIG_1();

  /// <summary>
  /// Eight parameters: the handle, three ints, two strings and two ints. SWIG_1 below stops after
  /// the seventh, so a managed call without the last int has to reach that form.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_logger_onLogMessage__SWIG_0")]
  public static extern void ms_logger_onLogMessage__SWIG_0(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7, int jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_logger_onLogMessage__SWIG_1")]
  public static extern void ms_logger_onLogMessage__SWIG_1(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7);

  /// <summary>
  /// Two native symbols expose the same getter: this one with the SwigExplicitms_logger suffix and
  /// plain getColsToOutput below. They share a signature, so choosing between them is the managed
  /// wrapper's job, and swapping them would not be caught by the compiler.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_logger_getColsToOutputSwigExplicitms_logger")]
  public static extern uint ms_logger_getColsToOutputSwigExplicitms_logger(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_logger_getColsToOutput")]
  public static extern uint ms_logger_getColsToOutput(HandleRef jarg1);

  /// <summary>
  /// The setter pair mirrors the getter pair, one suffixed and one plain, both taking the column
  /// value as uint.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_logger_setColsToOutputSwigExplicitms_logger")]
  public static extern void ms_logger_setColsToOutputSwigExplicitms_logger(HandleRef jarg1, uint jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_logger_setColsToOutput")]
  public static extern void ms_logger_setColsToOutput(HandleRef jarg1, uint jarg2);

  /// <summary>
  /// Same eight-parameter layout as onLogMessage SWIG_0, but it returns the formatted text as a
  /// string instead of returning nothing.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_logger_formatMessage")]
  public static extern string ms_logger_formatMessage(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7, int jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_logger_getHeaderLine")]
  public static extern string ms_logger_getHeaderLine(HandleRef jarg1);

  /// <summary>
  /// Registers four managed delegates with the native object so native code can call back into
  /// managed code. The marshaller turns each delegate into a native function pointer for this call
  /// but does not keep the delegate alive afterwards; the managed side must hold references to all
  /// four for as long as the native object may call them, or the garbage collector can reclaim
  /// them.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_logger_director_connect")]
  public static extern void ms_logger_director_connect(HandleRef jarg1, ms_logger.SwigDelegatems_logger_0 jarg2, ms_logger.SwigDelegatems_logger_1 jarg3, ms_logger.SwigDelegatems_logger_2 jarg4, ms_logger.SwigDelegatems_logger_3 jarg5);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_loggingmonitor")]
  public static extern void delete_ms_loggingmonitor(HandleRef jarg1);

  /// <summary>
  /// Single constructor form with no suffix and no arguments.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_loggingmonitor")]
  public static extern IntPtr new_ms_loggingmonitor();

  /// <summary>
  /// Adds a handler object by handle and returns an int; removeLogEventsHandler and
  /// getLogEventsHandler below take an int, so a caller that wants to reach this handler later
  /// keeps the returned value, whose meaning is defined natively.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_addLogEventsHandler")]
  public static extern int ms_loggingmonitor_addLogEventsHandler(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Returns the native bool as it is; the int argument is not checked on the managed side.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_removeLogEventsHandler")]
  public static extern bool ms_loggingmonitor_removeLogEventsHandler(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Returns a handler as a raw address. If the monitor still holds that object, a wrapper given
  /// ownership would delete an object the monitor refers to, so the cMemoryOwn flag chosen for it
  /// matters.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_getLogEventsHandler")]
  public static extern IntPtr ms_loggingmonitor_getLogEventsHandler(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Handler count as int, read fresh on each call; it changes with add and remove.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_getNumLogEventsHandlers")]
  public static extern int ms_loggingmonitor_getNumLogEventsHandlers(HandleRef jarg1);

  /// <summary>
  /// Two logMessage forms with the same layouts as ms_logger.onLogMessage: SWIG_0 has eight
  /// parameters and SWIG_1 drops the final int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_logMessage__SWIG_0")]
  public static extern void ms_loggingmonitor_logMessage__SWIG_0(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7, int jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_logMessage__SWIG_1")]
  public static extern void ms_loggingmonitor_logMessage__SWIG_1(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7);

  /// <summary>
  /// getLogMask SWIG_0 takes a uint after the handle and SWIG_1 takes nothing; both return int.
  /// setLogMask below puts the int mask first and the optional uint second.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_getLogMask__SWIG_0")]
  public static extern int ms_loggingmonitor_getLogMask__SWIG_0(HandleRef jarg1, uint jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_getLogMask__SWIG_1")]
  public static extern int ms_loggingmonitor_getLogMask__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_setLogMask__SWIG_0")]
  public static extern void ms_loggingmonitor_setLogMask__SWIG_0(HandleRef jarg1, int jarg2, uint jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_setLogMask__SWIG_1")]
  public static extern void ms_loggingmonitor_setLogMask__SWIG_1(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Static reader returning a raw address with no handle argument. Any wrapper built from it needs
  /// its ownership flag chosen with care, since delete_ms_loggingmonitor would run on that address
  /// if the flag were true.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_getDefaultMonitor")]
  public static extern IntPtr ms_loggingmonitor_getDefaultMonitor();

  /// <summary>
  /// Static setter taking a handle. HandleRef keeps the passed wrapper alive only for this call; if
  /// native code keeps the pointer as the default, the wrapper must not be disposed while it fills
  /// that role.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_setDefaultMonitor")]
  public static extern void ms_loggingmonitor_setDefaultMonitor(HandleRef jarg1);

  /// <summary>
  /// Static int-to-text conversions for message source and, next, severity; they need no monitor
  /// instance and accept any int, with range checks left to native code.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_messageSourceAsText")]
  public static extern string ms_loggingmonitor_messageSourceAsText(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_loggingmonitor_severityAsText")]
  public static extern string ms_loggingmonitor_severityAsText(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_SWIGUpcast")]
  public static extern IntPtr ms_mascotfiles_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_mascotfiles")]
  public static extern void delete_ms_mascotfiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_mascotfiles__SWIG_0")]
  public static extern IntPtr new_ms_mascotfiles__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_mascotfiles__SWIG_1")]
  public static extern IntPtr new_ms_mascotfiles__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// Four string accessor pairs follow for file names; each setter's string is copied for the call,
  /// so the managed string is not referenced afterwards.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_defaultValues")]
  public static extern void ms_mascotfiles_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_copyFrom")]
  public static extern void ms_mascotfiles_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_getModifications")]
  public static extern string ms_mascotfiles_getModifications(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_setModifications")]
  public static extern void ms_mascotfiles_setModifications(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_getEnzymes")]
  public static extern string ms_mascotfiles_getEnzymes(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_setEnzymes")]
  public static extern void ms_mascotfiles_setEnzymes(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_getFrequencies")]
  public static extern string ms_mascotfiles_getFrequencies(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_setFrequencies")]
  public static extern void ms_mascotfiles_setFrequencies(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_getNodeListFile")]
  public static extern string ms_mascotfiles_getNodeListFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotfiles_setNodeListFile")]
  public static extern void ms_mascotfiles_setNodeListFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_SWIGUpcast")]
  public static extern IntPtr ms_mascotoptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_mascotoptions")]
  public static extern void delete_ms_mascotoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_mascotoptions__SWIG_0")]
  public static extern IntPtr new_ms_mascotoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_mascotoptions__SWIG_1")]
  public static extern IntPtr new_ms_mascotoptions__SWIG_1(HandleRef jarg1);

  /// <summary>
  /// copyFrom is declared before defaultValues here, the reverse of most types in this file;
  /// binding is by EntryPoint string, so declaration order has no effect.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_copyFrom")]
  public static extern void ms_mascotoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_defaultValues")]
  public static extern void ms_mascotoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isSectionAvailable")]
  public static extern bool ms_mascotoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSectionAvailable")]
  public static extern void ms_mascotoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isSaveLastQueryAsc")]
  public static extern bool ms_mascotoptions_isSaveLastQueryAsc(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSaveLastQueryAsc")]
  public static extern void ms_mascotoptions_setSaveLastQueryAsc(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isSaveEveryLastQueryAsc")]
  public static extern bool ms_mascotoptions_isSaveEveryLastQueryAsc(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSaveEveryLastQueryAsc")]
  public static extern void ms_mascotoptions_setSaveEveryLastQueryAsc(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Log file names are separate string pairs for last-query, error, search and monitor logs; none
  /// of them is checked for existence on the managed side.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getLastQueryAscFile")]
  public static extern string ms_mascotoptions_getLastQueryAscFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setLastQueryAscFile")]
  public static extern void ms_mascotoptions_setLastQueryAscFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getErrorLogFile")]
  public static extern string ms_mascotoptions_getErrorLogFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setErrorLogFile")]
  public static extern void ms_mascotoptions_setErrorLogFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSearchLogFile")]
  public static extern string ms_mascotoptions_getSearchLogFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSearchLogFile")]
  public static extern void ms_mascotoptions_setSearchLogFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMonitorLogFile")]
  public static extern string ms_mascotoptions_getMonitorLogFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMonitorLogFile")]
  public static extern void ms_mascotoptions_setMonitorLogFile(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Base and relative paths are stored separately; combining them happens in native code or in the
  /// caller, not in these declarations.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getInterFileBasePath")]
  public static extern string ms_mascotoptions_getInterFileBasePath(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setInterFileBasePath")]
  public static extern void ms_mascotoptions_setInterFileBasePath(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getInterFileRelPath")]
  public static extern string ms_mascotoptions_getInterFileRelPath(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setInterFileRelPath")]
  public static extern void ms_mascotoptions_setInterFileRelPath(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascotCmdLine")]
  public static extern string ms_mascotoptions_getMascotCmdLine(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascotCmdLine")]
  public static extern void ms_mascotoptions_setMascotCmdLine(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getTestDirectory")]
  public static extern string ms_mascotoptions_getTestDirectory(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setTestDirectory")]
  public static extern void ms_mascotoptions_setTestDirectory(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascotControlFile")]
  public static extern string ms_mascotoptions_getMascotControlFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascotControlFile")]
  public static extern void ms_mascotoptions_setMascotControlFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascNodeCtrlFile")]
  public static extern string ms_mascotoptions_getMascNodeCtrlFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascNodeCtrlFile")]
  public static extern void ms_mascotoptions_setMascNodeCtrlFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascotJobIdFile")]
  public static extern string ms_mascotoptions_getMascotJobIdFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascotJobIdFile")]
  public static extern void ms_mascotoptions_setMascotJobIdFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getGetSeqJobIdFile")]
  public static extern string ms_mascotoptions_getGetSeqJobIdFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setGetSeqJobIdFile")]
  public static extern void ms_mascotoptions_setGetSeqJobIdFile(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Plain int for a start number; the managed side passes negatives and values near 2147483647
  /// through without checks.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getUniqueJobStartNumber")]
  public static extern int ms_mascotoptions_getUniqueJobStartNumber(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setUniqueJobStartNumber")]
  public static extern void ms_mascotoptions_setUniqueJobStartNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsPerlScript")]
  public static extern string ms_mascotoptions_getResultsPerlScript(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsPerlScript")]
  public static extern void ms_mascotoptions_setResultsPerlScript(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNoResultsScript")]
  public static extern string ms_mascotoptions_getNoResultsScript(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setNoResultsScript")]
  public static extern void ms_mascotoptions_setNoResultsScript(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsFullURL")]
  public static extern string ms_mascotoptions_getResultsFullURL(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsFullURL")]
  public static extern void ms_mascotoptions_setResultsFullURL(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getLogoImageFile")]
  public static extern string ms_mascotoptions_getLogoImageFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setLogoImageFile")]
  public static extern void ms_mascotoptions_setLogoImageFile(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Decimal places and significant figures are ints; nothing here limits them to a particular
  /// range.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMassDecimalPlaces")]
  public static extern int ms_mascotoptions_getMassDecimalPlaces(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMassDecimalPlaces")]
  public static extern void ms_mascotoptions_setMassDecimalPlaces(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getIonsDecimalPlaces")]
  public static extern int ms_mascotoptions_getIonsDecimalPlaces(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setIonsDecimalPlaces")]
  public static extern void ms_mascotoptions_setIonsDecimalPlaces(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getIntensitySigFigs")]
  public static extern int ms_mascotoptions_getIntensitySigFigs(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setIntensitySigFigs")]
  public static extern void ms_mascotoptions_setIntensitySigFigs(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Email users and email errors are two independent bool switches, each with its own setter.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isEmailUsersEnabled")]
  public static extern bool ms_mascotoptions_isEmailUsersEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailUsersEnabled")]
  public static extern void ms_mascotoptions_setEmailUsersEnabled(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isEmailErrorsEnabled")]
  public static extern bool ms_mascotoptions_isEmailErrorsEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailErrorsEnabled")]
  public static extern void ms_mascotoptions_setEmailErrorsEnabled(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Mail transport is an enum carried as int, like the other int-typed mode values in this class.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMailTransport")]
  public static extern int ms_mascotoptions_getMailTransport(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMailTransport")]
  public static extern void ms_mascotoptions_setMailTransport(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailService")]
  public static extern string ms_mascotoptions_getEmailService(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailService")]
  public static extern void ms_mascotoptions_setEmailService(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailPassword")]
  public static extern string ms_mascotoptions_getEmailPassword(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailPassword")]
  public static extern void ms_mascotoptions_setEmailPassword(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailProfile")]
  public static extern string ms_mascotoptions_getEmailProfile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailProfile")]
  public static extern void ms_mascotoptions_setEmailProfile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSendmailPath")]
  public static extern string ms_mascotoptions_getSendmailPath(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSendmailPath")]
  public static extern void ms_mascotoptions_setSendmailPath(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailFromUser")]
  public static extern string ms_mascotoptions_getEmailFromUser(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailFromUser")]
  public static extern void ms_mascotoptions_setEmailFromUser(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailFromTextName")]
  public static extern string ms_mascotoptions_getEmailFromTextName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailFromTextName")]
  public static extern void ms_mascotoptions_setEmailFromTextName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Time-out and frequency values here are ints with no unit in the signature.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getEmailTimeOutPeriod")]
  public static extern int ms_mascotoptions_getEmailTimeOutPeriod(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEmailTimeOutPeriod")]
  public static extern void ms_mascotoptions_setEmailTimeOutPeriod(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMonitorEmailCheckFreq")]
  public static extern int ms_mascotoptions_getMonitorEmailCheckFreq(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMonitorEmailCheckFreq")]
  public static extern void ms_mascotoptions_setMonitorEmailCheckFreq(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMailTempFile")]
  public static extern string ms_mascotoptions_getMailTempFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMailTempFile")]
  public static extern void ms_mascotoptions_setMailTempFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getErrMessageEmailTo")]
  public static extern string ms_mascotoptions_getErrMessageEmailTo(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setErrMessageEmailTo")]
  public static extern void ms_mascotoptions_setErrMessageEmailTo(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMonitorTestTimeout")]
  public static extern int ms_mascotoptions_getMonitorTestTimeout(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMonitorTestTimeout")]
  public static extern void ms_mascotoptions_setMonitorTestTimeout(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNTMonitorGroup")]
  public static extern string ms_mascotoptions_getNTMonitorGroup(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setNTMonitorGroup")]
  public static extern void ms_mascotoptions_setNTMonitorGroup(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNTIUserGroup")]
  public static extern string ms_mascotoptions_getNTIUserGroup(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setNTIUserGroup")]
  public static extern void ms_mascotoptions_setNTIUserGroup(HandleRef jarg1, string jarg2);

  /// <summary>
  /// The Unix web user group is an int here while the two NT groups above are strings, so the three
  /// cannot share one managed accessor type.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getUnixWebUserGroup")]
  public static extern int ms_mascotoptions_getUnixWebUserGroup(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setUnixWebUserGroup")]
  public static extern void ms_mascotoptions_setUnixWebUserGroup(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isForkForUnixApache")]
  public static extern bool ms_mascotoptions_isForkForUnixApache(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setForkForUnixApache")]
  public static extern void ms_mascotoptions_setForkForUnixApache(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Form version is a string, not a number, so any comparison of versions is text handling on the
  /// managed side.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getFormVersion")]
  public static extern string ms_mascotoptions_getFormVersion(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setFormVersion")]
  public static extern void ms_mascotoptions_setFormVersion(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxSequenceLen")]
  public static extern int ms_mascotoptions_getMaxSequenceLen(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxSequenceLen")]
  public static extern void ms_mascotoptions_setMaxSequenceLen(HandleRef jarg1, int jarg2);

  /// <summary>
  /// MaxConcurrentSearches and MaxSearchesPerUser are independent ints; nothing here relates one to
  /// the other.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxConcurrentSearches")]
  public static extern int ms_mascotoptions_getMaxConcurrentSearches(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxConcurrentSearches")]
  public static extern void ms_mascotoptions_setMaxConcurrentSearches(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxSearchesPerUser")]
  public static extern int ms_mascotoptions_getMaxSearchesPerUser(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxSearchesPerUser")]
  public static extern void ms_mascotoptions_setMaxSearchesPerUser(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Centroid width is a double and its count an int; they are set separately, so a change to one
  /// does not touch the other through this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCentroidWidth")]
  public static extern double ms_mascotoptions_getCentroidWidth(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCentroidWidth")]
  public static extern void ms_mascotoptions_setCentroidWidth(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCentroidWidthCount")]
  public static extern int ms_mascotoptions_getCentroidWidthCount(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCentroidWidthCount")]
  public static extern void ms_mascotoptions_setCentroidWidthCount(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxDescriptionLen")]
  public static extern int ms_mascotoptions_getMaxDescriptionLen(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxDescriptionLen")]
  public static extern void ms_mascotoptions_setMaxDescriptionLen(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxNumPeptides")]
  public static extern int ms_mascotoptions_getMaxNumPeptides(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxNumPeptides")]
  public static extern void ms_mascotoptions_setMaxNumPeptides(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Vmemory is the 64-bit long pair in this class: values above int's 2147483647, such as
  /// 4294967296, pass through here where an int parameter could not hold them.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getVmemory")]
  public static extern long ms_mascotoptions_getVmemory(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setVmemory")]
  public static extern void ms_mascotoptions_setVmemory(HandleRef jarg1, long jarg2);

  /// <summary>
  /// Report number choices form an int list: count, clear, get by index, set by index and value,
  /// and append. setReportNumberChoice takes the index before the value, so
  /// setReportNumberChoice(h, 2, 50) writes 50 at position 2.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNumberOfReportNumberChoices")]
  public static extern int ms_mascotoptions_getNumberOfReportNumberChoices(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_clearReportNumberChoices")]
  public static extern void ms_mascotoptions_clearReportNumberChoices(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getReportNumberChoice")]
  public static extern int ms_mascotoptions_getReportNumberChoice(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setReportNumberChoice")]
  public static extern void ms_mascotoptions_setReportNumberChoice(HandleRef jarg1, int jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_appendReportNumberChoice")]
  public static extern void ms_mascotoptions_appendReportNumberChoice(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Target FDR percentages use the same list shape but with double values; set and append each
  /// have a form with a trailing bool and one without.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNumberOfTargetFDRPercentages")]
  public static extern int ms_mascotoptions_getNumberOfTargetFDRPercentages(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_clearTargetFDRPercentages")]
  public static extern void ms_mascotoptions_clearTargetFDRPercentages(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getTargetFDRPercentage")]
  public static extern double ms_mascotoptions_getTargetFDRPercentage(HandleRef jarg1, int jarg2);

  /// <summary>
  /// SWIG_0 takes index, value and a bool; SWIG_1 stops after the value. They are separate native
  /// symbols under one managed name.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setTargetFDRPercentage__SWIG_0")]
  public static extern void ms_mascotoptions_setTargetFDRPercentage__SWIG_0(HandleRef jarg1, int jarg2, double jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setTargetFDRPercentage__SWIG_1")]
  public static extern void ms_mascotoptions_setTargetFDRPercentage__SWIG_1(HandleRef jarg1, int jarg2, double jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_appendTargetFDRPercentage__SWIG_0")]
  public static extern void ms_mascotoptions_appendTargetFDRPercentage__SWIG_0(HandleRef jarg1, double jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_appendTargetFDRPercentage__SWIG_1")]
  public static extern void ms_mascotoptions_appendTargetFDRPercentage__SWIG_1(HandleRef jarg1, double jarg2);

  /// <summary>
  /// isDefaultTargetFDRPercentage and setDefaultTargetFDRPercentage take only an index, so the
  /// default is chosen by position rather than by value.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isDefaultTargetFDRPercentage")]
  public static extern bool ms_mascotoptions_isDefaultTargetFDRPercentage(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setDefaultTargetFDRPercentage")]
  public static extern void ms_mascotoptions_setDefaultTargetFDRPercentage(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Review column width and display flag are both addressed by an int column index; width is int
  /// and display is bool.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getReviewColWidth")]
  public static extern int ms_mascotoptions_getReviewColWidth(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setReviewColWidth")]
  public static extern void ms_mascotoptions_setReviewColWidth(HandleRef jarg1, int jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getReviewColDisplay")]
  public static extern bool ms_mascotoptions_getReviewColDisplay(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setReviewColDisplay")]
  public static extern void ms_mascotoptions_setReviewColDisplay(HandleRef jarg1, int jarg2, bool jarg3);

  /// <summary>
  /// Column arrangements are indexed strings; getMaxNumOfReportBuilderColumnArrangements returns an
  /// int limit, and setReportBuilderColumnArrangement takes the index before the string.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getReportBuilderColumnArrangement")]
  public static extern string ms_mascotoptions_getReportBuilderColumnArrangement(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxNumOfReportBuilderColumnArrangements")]
  public static extern int ms_mascotoptions_getMaxNumOfReportBuilderColumnArrangements(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setReportBuilderColumnArrangement")]
  public static extern void ms_mascotoptions_setReportBuilderColumnArrangement(HandleRef jarg1, int jarg2, string jarg3);

  /// <summary>
  /// Colour schemes are keyed by name string. getSpectrumViewerColourSchemeNames returns a raw
  /// address whose managed type and ownership the wrapper decides, and the set call below has a
  /// form with a trailing bool and one without.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSpectrumViewerColourSchemeString")]
  public static extern string ms_mascotoptions_getSpectrumViewerColourSchemeString(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSpectrumViewerColourSchemeNames")]
  public static extern IntPtr ms_mascotoptions_getSpectrumViewerColourSchemeNames(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_0")]
  public static extern void ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_0(HandleRef jarg1, string jarg2, string jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_1")]
  public static extern void ms_mascotoptions_setSpectrumViewerColourSchemeString__SWIG_1(HandleRef jarg1, string jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSpectrumViewerDefaultColourSchemeName")]
  public static extern string ms_mascotoptions_getSpectrumViewerDefaultColourSchemeName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSpectrumViewerDefaultColourSchemeName")]
  public static extern void ms_mascotoptions_setSpectrumViewerDefaultColourSchemeName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Proxy type is a string in this class, while ms_connection_settings stores it as int;
  /// proxyTypeStringToEnum converts the string form into the int that setProxyServerType takes.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProxyType")]
  public static extern string ms_mascotoptions_getProxyType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProxyType")]
  public static extern void ms_mascotoptions_setProxyType(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isUseHTTPProxyForFTP")]
  public static extern bool ms_mascotoptions_isUseHTTPProxyForFTP(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setUseHTTPProxyForFTP")]
  public static extern void ms_mascotoptions_setUseHTTPProxyForFTP(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isUseHTTPProxyForHTTPS")]
  public static extern bool ms_mascotoptions_isUseHTTPProxyForHTTPS(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setUseHTTPProxyForHTTPS")]
  public static extern void ms_mascotoptions_setUseHTTPProxyForHTTPS(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProxyServer")]
  public static extern string ms_mascotoptions_getProxyServer(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProxyServer")]
  public static extern void ms_mascotoptions_setProxyServer(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProxyUsername")]
  public static extern string ms_mascotoptions_getProxyUsername(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProxyUsername")]
  public static extern void ms_mascotoptions_setProxyUsername(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProxyPassword")]
  public static extern string ms_mascotoptions_getProxyPassword(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProxyPassword")]
  public static extern void ms_mascotoptions_setProxyPassword(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMinPepLenInPepSummary")]
  public static extern int ms_mascotoptions_getMinPepLenInPepSummary(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMinPepLenInPepSummary")]
  public static extern void ms_mascotoptions_setMinPepLenInPepSummary(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxQueries")]
  public static extern int ms_mascotoptions_getMaxQueries(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxQueries")]
  public static extern void ms_mascotoptions_setMaxQueries(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Two getters and two setters share the ShowSubsets name: isShowSubsets and setShowSubsets
  /// SWIG_0 use bool, getShowSubsets and setShowSubsets SWIG_1 use double. A managed overload pair
  /// over bool and double sends an int argument such as 1 to the double form, because C# has an
  /// implicit int-to-double conversion and none from int to bool.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isShowSubsets")]
  public static extern bool ms_mascotoptions_isShowSubsets(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setShowSubsets__SWIG_0")]
  public static extern void ms_mascotoptions_setShowSubsets__SWIG_0(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getShowSubsets")]
  public static extern double ms_mascotoptions_getShowSubsets(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setShowSubsets__SWIG_1")]
  public static extern void ms_mascotoptions_setShowSubsets__SWIG_1(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isRequireBoldRed")]
  public static extern bool ms_mascotoptions_isRequireBoldRed(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setRequireBoldRed")]
  public static extern void ms_mascotoptions_setRequireBoldRed(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Threshold values in this class are doubles; the setter accepts NaN and infinities as well,
  /// since double values marshal unchanged.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSigThreshold")]
  public static extern double ms_mascotoptions_getSigThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSigThreshold")]
  public static extern void ms_mascotoptions_setSigThreshold(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSiteAnalysisMD10Prob")]
  public static extern double ms_mascotoptions_getSiteAnalysisMD10Prob(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSiteAnalysisMD10Prob")]
  public static extern void ms_mascotoptions_setSiteAnalysisMD10Prob(HandleRef jarg1, double jarg2);

  /// <summary>
  /// Maximum variable modification counts are separate int pairs; no managed check keeps one within
  /// the other.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxVarMods")]
  public static extern int ms_mascotoptions_getMaxVarMods(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxVarMods")]
  public static extern void ms_mascotoptions_setMaxVarMods(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxEtVarMods")]
  public static extern int ms_mascotoptions_getMaxEtVarMods(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxEtVarMods")]
  public static extern void ms_mascotoptions_setMaxEtVarMods(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getErrTolMaxAccessions")]
  public static extern int ms_mascotoptions_getErrTolMaxAccessions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setErrTolMaxAccessions")]
  public static extern void ms_mascotoptions_setErrTolMaxAccessions(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isLabelAll")]
  public static extern bool ms_mascotoptions_isLabelAll(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setLabelAll")]
  public static extern void ms_mascotoptions_setLabelAll(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isShowAllFromErrorTolerant")]
  public static extern bool ms_mascotoptions_isShowAllFromErrorTolerant(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setShowAllFromErrorTolerant")]
  public static extern void ms_mascotoptions_setShowAllFromErrorTolerant(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getIgnoreIonsScoreBelow")]
  public static extern double ms_mascotoptions_getIgnoreIonsScoreBelow(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setIgnoreIonsScoreBelow")]
  public static extern void ms_mascotoptions_setIgnoreIonsScoreBelow(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMonitorPidFile")]
  public static extern string ms_mascotoptions_getMonitorPidFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMonitorPidFile")]
  public static extern void ms_mascotoptions_setMonitorPidFile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isStoreModPermutations")]
  public static extern bool ms_mascotoptions_isStoreModPermutations(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setStoreModPermutations")]
  public static extern void ms_mascotoptions_setStoreModPermutations(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProteinsInResultsFile")]
  public static extern int ms_mascotoptions_getProteinsInResultsFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProteinsInResultsFile")]
  public static extern void ms_mascotoptions_setProteinsInResultsFile(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascotMessage")]
  public static extern string ms_mascotoptions_getMascotMessage(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascotMessage")]
  public static extern void ms_mascotoptions_setMascotMessage(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Split settings are two independent ints; nothing on the managed side keeps them consistent
  /// with each other.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSplitNumberOfQueries")]
  public static extern int ms_mascotoptions_getSplitNumberOfQueries(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSplitNumberOfQueries")]
  public static extern void ms_mascotoptions_setSplitNumberOfQueries(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSplitDataFileSize")]
  public static extern int ms_mascotoptions_getSplitDataFileSize(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSplitDataFileSize")]
  public static extern void ms_mascotoptions_setSplitDataFileSize(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isMoveOldDbToOldDir")]
  public static extern bool ms_mascotoptions_isMoveOldDbToOldDir(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMoveOldDbToOldDir")]
  public static extern void ms_mascotoptions_setMoveOldDbToOldDir(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isRemoveOldIndexFiles")]
  public static extern bool ms_mascotoptions_isRemoveOldIndexFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setRemoveOldIndexFiles")]
  public static extern void ms_mascotoptions_setRemoveOldIndexFiles(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getFeatureTableLength")]
  public static extern int ms_mascotoptions_getFeatureTableLength(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setFeatureTableLength")]
  public static extern void ms_mascotoptions_setFeatureTableLength(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getFeatureTableMinScore")]
  public static extern double ms_mascotoptions_getFeatureTableMinScore(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setFeatureTableMinScore")]
  public static extern void ms_mascotoptions_setFeatureTableMinScore(HandleRef jarg1, double jarg2);

  /// <summary>
  /// ICAT settings are four string pairs; each value is opaque text to this layer.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getICATLight")]
  public static extern string ms_mascotoptions_getICATLight(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setICATLight")]
  public static extern void ms_mascotoptions_setICATLight(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getICATHeavy")]
  public static extern string ms_mascotoptions_getICATHeavy(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setICATHeavy")]
  public static extern void ms_mascotoptions_setICATHeavy(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getICATFilter")]
  public static extern string ms_mascotoptions_getICATFilter(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setICATFilter")]
  public static extern void ms_mascotoptions_setICATFilter(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getICATQuantitationMethod")]
  public static extern string ms_mascotoptions_getICATQuantitationMethod(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setICATQuantitationMethod")]
  public static extern void ms_mascotoptions_setICATQuantitationMethod(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Ignore-dupe accessions use uint for the count and index, unlike the int lists above. A loop
  /// written as for (uint i = count - 1; i &gt;= 0; i--) never ends, because a uint is always at
  /// least 0 and 0u - 1 wraps to 4294967295 in an unchecked context.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getNumberOfIgnoreDupeAccessions")]
  public static extern uint ms_mascotoptions_getNumberOfIgnoreDupeAccessions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_clearIgnoreDupeAccessions")]
  public static extern void ms_mascotoptions_clearIgnoreDupeAccessions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getIgnoreDupeAccession")]
  public static extern string ms_mascotoptions_getIgnoreDupeAccession(HandleRef jarg1, uint jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setIgnoreDupeAccession")]
  public static extern void ms_mascotoptions_setIgnoreDupeAccession(HandleRef jarg1, uint jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_appendIgnoreDupeAccession")]
  public static extern void ms_mascotoptions_appendIgnoreDupeAccession(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Membership test by string; the string is marshalled for the call only and the bool comes back
  /// unchanged.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isInIgnoreDupeAccessionList")]
  public static extern bool ms_mascotoptions_isInIgnoreDupeAccessionList(HandleRef jarg1, string jarg2);

  /// <summary>
  /// The value and whether it is defined come from separate calls, getUnixDirPerm as int and
  /// isUnixDirPermDefined as bool; reading both costs two native calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getUnixDirPerm")]
  public static extern int ms_mascotoptions_getUnixDirPerm(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setUnixDirPerm")]
  public static extern void ms_mascotoptions_setUnixDirPerm(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isUnixDirPermDefined")]
  public static extern bool ms_mascotoptions_isUnixDirPermDefined(HandleRef jarg1);

  /// <summary>
  /// getMudpit returns int while getMudpitSwitch further down returns double; they are separate
  /// calls despite the shared stem.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMudpit")]
  public static extern int ms_mascotoptions_getMudpit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMudpit")]
  public static extern void ms_mascotoptions_setMudpit(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Lower and upper cut-out limits are separate double pairs; the managed layer does not check
  /// that the lower stays below the upper.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPrecursorCutOutLowerLimit")]
  public static extern double ms_mascotoptions_getPrecursorCutOutLowerLimit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPrecursorCutOutLowerLimit")]
  public static extern void ms_mascotoptions_setPrecursorCutOutLowerLimit(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPrecursorCutOutUpperLimit")]
  public static extern double ms_mascotoptions_getPrecursorCutOutUpperLimit(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPrecursorCutOutUpperLimit")]
  public static extern void ms_mascotoptions_setPrecursorCutOutUpperLimit(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isAutoSelectCharge")]
  public static extern bool ms_mascotoptions_isAutoSelectCharge(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setAutoSelectCharge")]
  public static extern void ms_mascotoptions_setAutoSelectCharge(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getTaxBrowserUrl")]
  public static extern string ms_mascotoptions_getTaxBrowserUrl(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setTaxBrowserUrl")]
  public static extern void ms_mascotoptions_setTaxBrowserUrl(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMinPepLenInSearch")]
  public static extern int ms_mascotoptions_getMinPepLenInSearch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMinPepLenInSearch")]
  public static extern void ms_mascotoptions_setMinPepLenInSearch(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxPepModArrangements")]
  public static extern int ms_mascotoptions_getMaxPepModArrangements(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxPepModArrangements")]
  public static extern void ms_mascotoptions_setMaxPepModArrangements(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxPepNumVarMods")]
  public static extern int ms_mascotoptions_getMaxPepNumVarMods(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxPepNumVarMods")]
  public static extern void ms_mascotoptions_setMaxPepNumVarMods(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxPepNumModifiedSites")]
  public static extern int ms_mascotoptions_getMaxPepNumModifiedSites(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxPepNumModifiedSites")]
  public static extern void ms_mascotoptions_setMaxPepNumModifiedSites(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isIteratePMFIntensities")]
  public static extern bool ms_mascotoptions_isIteratePMFIntensities(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setIteratePMFIntensities")]
  public static extern void ms_mascotoptions_setIteratePMFIntensities(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Min and max etag mass deltas, like the cut-out limits, are two separate doubles with no
  /// ordering check here.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMinEtagMassDelta")]
  public static extern double ms_mascotoptions_getMinEtagMassDelta(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMinEtagMassDelta")]
  public static extern void ms_mascotoptions_setMinEtagMassDelta(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxEtagMassDelta")]
  public static extern double ms_mascotoptions_getMaxEtagMassDelta(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxEtagMassDelta")]
  public static extern void ms_mascotoptions_setMaxEtagMassDelta(HandleRef jarg1, double jarg2);

  /// <summary>
  /// Format version travels as a string, so comparing versions means string handling on the managed
  /// side; under ordinal comparison "10" sorts before "9".
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsFileFormatVersion")]
  public static extern string ms_mascotoptions_getResultsFileFormatVersion(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsFileFormatVersion")]
  public static extern void ms_mascotoptions_setResultsFileFormatVersion(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSortUnassigned")]
  public static extern string ms_mascotoptions_getSortUnassigned(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSortUnassigned")]
  public static extern void ms_mascotoptions_setSortUnassigned(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSelectSwitch")]
  public static extern int ms_mascotoptions_getSelectSwitch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSelectSwitch")]
  public static extern void ms_mascotoptions_setSelectSwitch(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMudpitSwitch")]
  public static extern double ms_mascotoptions_getMudpitSwitch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMudpitSwitch")]
  public static extern void ms_mascotoptions_setMudpitSwitch(HandleRef jarg1, double jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxDatabases")]
  public static extern int ms_mascotoptions_getMaxDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxDatabases")]
  public static extern void ms_mascotoptions_setMaxDatabases(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Cache directory, resfile cache and results cache are three separate string pairs.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCacheDirectory")]
  public static extern string ms_mascotoptions_getCacheDirectory(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCacheDirectory")]
  public static extern void ms_mascotoptions_setCacheDirectory(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResfileCache")]
  public static extern string ms_mascotoptions_getResfileCache(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResfileCache")]
  public static extern void ms_mascotoptions_setResfileCache(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsCache")]
  public static extern string ms_mascotoptions_getResultsCache(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsCache")]
  public static extern void ms_mascotoptions_setResultsCache(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isPercolator")]
  public static extern bool ms_mascotoptions_isPercolator(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolator")]
  public static extern void ms_mascotoptions_setPercolator(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorFeatures")]
  public static extern string ms_mascotoptions_getPercolatorFeatures(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorFeatures")]
  public static extern void ms_mascotoptions_setPercolatorFeatures(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorMinQueries")]
  public static extern int ms_mascotoptions_getPercolatorMinQueries(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorMinQueries")]
  public static extern void ms_mascotoptions_setPercolatorMinQueries(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorMinSequences")]
  public static extern int ms_mascotoptions_getPercolatorMinSequences(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorMinSequences")]
  public static extern void ms_mascotoptions_setPercolatorMinSequences(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isPercolatorUseProteins")]
  public static extern bool ms_mascotoptions_isPercolatorUseProteins(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorUseProteins")]
  public static extern void ms_mascotoptions_setPercolatorUseProteins(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isPercolatorUseRT")]
  public static extern bool ms_mascotoptions_isPercolatorUseRT(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorUseRT")]
  public static extern void ms_mascotoptions_setPercolatorUseRT(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// getPercolatorExeFlags has three forms: SWIG_0 takes a bool, a handle and an int; SWIG_1 drops
  /// the int; SWIG_2, declared much further down, takes only the object handle. The suffix numbers
  /// follow generation order, not argument count.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorExeFlags__SWIG_0")]
  public static extern string ms_mascotoptions_getPercolatorExeFlags__SWIG_0(HandleRef jarg1, bool jarg2, HandleRef jarg3, int jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorExeFlags__SWIG_1")]
  public static extern string ms_mascotoptions_getPercolatorExeFlags__SWIG_1(HandleRef jarg1, bool jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorExeFlags")]
  public static extern void ms_mascotoptions_setPercolatorExeFlags(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Target rank thresholds come in two types: a score threshold as int and a relative threshold as
  /// double.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorTargetRankScoreThreshold")]
  public static extern int ms_mascotoptions_getPercolatorTargetRankScoreThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorTargetRankScoreThreshold")]
  public static extern void ms_mascotoptions_setPercolatorTargetRankScoreThreshold(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorTargetRankRelativeThreshold")]
  public static extern double ms_mascotoptions_getPercolatorTargetRankRelativeThreshold(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPercolatorTargetRankRelativeThreshold")]
  public static extern void ms_mascotoptions_setPercolatorTargetRankRelativeThreshold(HandleRef jarg1, double jarg2);

  /// <summary>
  /// Pip thread count and block size are separate int pairs.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCreatePipThreads")]
  public static extern int ms_mascotoptions_getCreatePipThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCreatePipThreads")]
  public static extern void ms_mascotoptions_setCreatePipThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCreatePipThreadBlockSize")]
  public static extern int ms_mascotoptions_getCreatePipThreadBlockSize(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCreatePipThreadBlockSize")]
  public static extern void ms_mascotoptions_setCreatePipThreadBlockSize(HandleRef jarg1, int jarg2);

  /// <summary>
  /// The three int-returning getExecAfterSearch forms take a string, five handles and then two, one
  /// or no further strings: SWIG_0 has both trailing strings, SWIG_1 one, SWIG_2 none. A fourth
  /// form, SWIG_3 further down, takes an int and returns a string, so one managed name covers two
  /// return types.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getExecAfterSearch__SWIG_0")]
  public static extern int ms_mascotoptions_getExecAfterSearch__SWIG_0(HandleRef jarg1, string jarg2, HandleRef jarg3, HandleRef jarg4, HandleRef jarg5, HandleRef jarg6, HandleRef jarg7, string jarg8, string jarg9);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getExecAfterSearch__SWIG_1")]
  public static extern int ms_mascotoptions_getExecAfterSearch__SWIG_1(HandleRef jarg1, string jarg2, HandleRef jarg3, HandleRef jarg4, HandleRef jarg5, HandleRef jarg6, HandleRef jarg7, string jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getExecAfterSearch__SWIG_2")]
  public static extern int ms_mascotoptions_getExecAfterSearch__SWIG_2(HandleRef jarg1, string jarg2, HandleRef jarg3, HandleRef jarg4, HandleRef jarg5, HandleRef jarg6, HandleRef jarg7);

  /// <summary>
  /// The setter takes an int before its string, while the getters above start with a string.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setExecAfterSearch")]
  public static extern void ms_mascotoptions_setExecAfterSearch(HandleRef jarg1, int jarg2, string jarg3);

  /// <summary>
  /// The _2 suffix is part of the native name, not an overload marker: getResultsPerlScript_2 and
  /// getResultsPerlScript above are distinct functions with the same signature, and the same holds
  /// for the ResultsFullURL pair.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsPerlScript_2")]
  public static extern string ms_mascotoptions_getResultsPerlScript_2(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsPerlScript_2")]
  public static extern void ms_mascotoptions_setResultsPerlScript_2(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getResultsFullURL_2")]
  public static extern string ms_mascotoptions_getResultsFullURL_2(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setResultsFullURL_2")]
  public static extern void ms_mascotoptions_setResultsFullURL_2(HandleRef jarg1, string jarg2);

  /// <summary>
  /// A run of int switches follows: protein family, two decoy types, SVG spectrum and
  /// non-significant match display. Each is a plain int get and set with no managed range check.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getProteinFamilySwitch")]
  public static extern int ms_mascotoptions_getProteinFamilySwitch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setProteinFamilySwitch")]
  public static extern void ms_mascotoptions_setProteinFamilySwitch(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getDecoyTypeSpecific")]
  public static extern int ms_mascotoptions_getDecoyTypeSpecific(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setDecoyTypeSpecific")]
  public static extern void ms_mascotoptions_setDecoyTypeSpecific(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getDecoyTypeNoEnzyme")]
  public static extern int ms_mascotoptions_getDecoyTypeNoEnzyme(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setDecoyTypeNoEnzyme")]
  public static extern void ms_mascotoptions_setDecoyTypeNoEnzyme(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSVGSpectrumSwitch")]
  public static extern int ms_mascotoptions_getSVGSpectrumSwitch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSVGSpectrumSwitch")]
  public static extern void ms_mascotoptions_setSVGSpectrumSwitch(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getDisplayNonSignificantMatches")]
  public static extern int ms_mascotoptions_getDisplayNonSignificantMatches(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setDisplayNonSignificantMatches")]
  public static extern void ms_mascotoptions_setDisplayNonSignificantMatches(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Compress tools are three string pairs for AA, NA and SL; the names are kept as they stand.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCompressToolAA")]
  public static extern string ms_mascotoptions_getCompressToolAA(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCompressToolAA")]
  public static extern void ms_mascotoptions_setCompressToolAA(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCompressToolNA")]
  public static extern string ms_mascotoptions_getCompressToolNA(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCompressToolNA")]
  public static extern void ms_mascotoptions_setCompressToolNA(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCompressToolSL")]
  public static extern string ms_mascotoptions_getCompressToolSL(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCompressToolSL")]
  public static extern void ms_mascotoptions_setCompressToolSL(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Command line builders return a string: the FASTA form takes an int and two strings, the
  /// library form three strings. Their string arguments must follow the native order, since the
  /// compiler cannot tell them apart.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCompressToolCommandLineFasta")]
  public static extern string ms_mascotoptions_getCompressToolCommandLineFasta(HandleRef jarg1, int jarg2, string jarg3, string jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCompressToolCommandLineLibrary")]
  public static extern string ms_mascotoptions_getCompressToolCommandLineLibrary(HandleRef jarg1, string jarg2, string jarg3, string jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPepSearchTool")]
  public static extern string ms_mascotoptions_getPepSearchTool(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setPepSearchTool")]
  public static extern void ms_mascotoptions_setPepSearchTool(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Seven arguments after the handle: string, double, string, double, then three strings. Passing
  /// a double where a string is expected fails to compile, but swapping two of the strings does
  /// not.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPepSearchToolCommandLine")]
  public static extern string ms_mascotoptions_getPepSearchToolCommandLine(HandleRef jarg1, string jarg2, double jarg3, string jarg4, double jarg5, string jarg6, string jarg7, string jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSpectraPerLibraryBlock")]
  public static extern int ms_mascotoptions_getSpectraPerLibraryBlock(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSpectraPerLibraryBlock")]
  public static extern void ms_mascotoptions_setSpectraPerLibraryBlock(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getCrawlerNumPeaksPer100Da")]
  public static extern int ms_mascotoptions_getCrawlerNumPeaksPer100Da(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCrawlerNumPeaksPer100Da")]
  public static extern void ms_mascotoptions_setCrawlerNumPeaksPer100Da(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSearchSubmitMode")]
  public static extern string ms_mascotoptions_getSearchSubmitMode(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSearchSubmitMode")]
  public static extern void ms_mascotoptions_setSearchSubmitMode(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getDechargeFragmentPeaks")]
  public static extern int ms_mascotoptions_getDechargeFragmentPeaks(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setDechargeFragmentPeaks")]
  public static extern void ms_mascotoptions_setDechargeFragmentPeaks(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSearchSubmitOutputFormat")]
  public static extern string ms_mascotoptions_getSearchSubmitOutputFormat(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSearchSubmitOutputFormat")]
  public static extern void ms_mascotoptions_setSearchSubmitOutputFormat(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Three independent bool switches follow; each setter returns void.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isAlwaysCreateDat28ResultsFile")]
  public static extern bool ms_mascotoptions_isAlwaysCreateDat28ResultsFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setAlwaysCreateDat28ResultsFile")]
  public static extern void ms_mascotoptions_setAlwaysCreateDat28ResultsFile(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isCreateLegacyModAndSubstitutionFiles")]
  public static extern bool ms_mascotoptions_isCreateLegacyModAndSubstitutionFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setCreateLegacyModAndSubstitutionFiles")]
  public static extern void ms_mascotoptions_setCreateLegacyModAndSubstitutionFiles(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isAlwaysEnableAutoDecoySearch")]
  public static extern bool ms_mascotoptions_isAlwaysEnableAutoDecoySearch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setAlwaysEnableAutoDecoySearch")]
  public static extern void ms_mascotoptions_setAlwaysEnableAutoDecoySearch(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSearchSubmitAcceptedFileTypes")]
  public static extern string ms_mascotoptions_getSearchSubmitAcceptedFileTypes(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSearchSubmitAcceptedFileTypes")]
  public static extern void ms_mascotoptions_setSearchSubmitAcceptedFileTypes(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getSearchSubmitDefaultPeptideCharge")]
  public static extern string ms_mascotoptions_getSearchSubmitDefaultPeptideCharge(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setSearchSubmitDefaultPeptideCharge")]
  public static extern void ms_mascotoptions_setSearchSubmitDefaultPeptideCharge(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Returns a raw address for a nested object and takes one back by handle in the setter; the
  /// usual ownership rule applies to the wrapper built from the getter's result.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getGetSeqBlastAccession")]
  public static extern IntPtr ms_mascotoptions_getGetSeqBlastAccession(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setGetSeqBlastAccession")]
  public static extern void ms_mascotoptions_setGetSeqBlastAccession(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMinPeakIteration")]
  public static extern int ms_mascotoptions_getMinPeakIteration(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMinPeakIteration")]
  public static extern void ms_mascotoptions_setMinPeakIteration(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isEncryptURL")]
  public static extern bool ms_mascotoptions_isEncryptURL(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setEncryptURL")]
  public static extern void ms_mascotoptions_setEncryptURL(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// SWIG_2 form of getPercolatorExeFlags: only the object handle, no options. It is declared apart
  /// from SWIG_0 and SWIG_1 but binds to its own native symbol just the same.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorExeFlags__SWIG_2")]
  public static extern string ms_mascotoptions_getPercolatorExeFlags__SWIG_2(HandleRef jarg1);

  /// <summary>
  /// Two bools after the handle; both are bool, so their order is not checked by the compiler.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getPercolatorRtFlags")]
  public static extern string ms_mascotoptions_getPercolatorRtFlags(HandleRef jarg1, bool jarg2, bool jarg3);

  /// <summary>
  /// SWIG_3 form of getExecAfterSearch takes an int and returns a string, unlike the three
  /// int-returning forms above.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getExecAfterSearch__SWIG_3")]
  public static extern string ms_mascotoptions_getExecAfterSearch__SWIG_3(HandleRef jarg1, int jarg2);

  /// <summary>
  /// The check calls return void and take a second handle; any findings can only come back through
  /// the object behind that handle or the object itself.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_checkExecAfterSearch")]
  public static extern void ms_mascotoptions_checkExecAfterSearch(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_checkReportBuilderColumnArrangement")]
  public static extern void ms_mascotoptions_checkReportBuilderColumnArrangement(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// checkSpectrumViewerColourSchemes has a form with a trailing bool and one without, following
  /// the drop-one pattern of the other overload pairs.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_0")]
  public static extern void ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_0(HandleRef jarg1, HandleRef jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_1")]
  public static extern void ms_mascotoptions_checkSpectrumViewerColourSchemes__SWIG_1(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isMatchOppositeCrosslinkPairs")]
  public static extern bool ms_mascotoptions_isMatchOppositeCrosslinkPairs(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMatchOppositeCrosslinkPairs")]
  public static extern void ms_mascotoptions_setMatchOppositeCrosslinkPairs(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMaxIntactCrosslinkPeptides")]
  public static extern int ms_mascotoptions_getMaxIntactCrosslinkPeptides(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMaxIntactCrosslinkPeptides")]
  public static extern void ms_mascotoptions_setMaxIntactCrosslinkPeptides(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isTransferParsingToNodes")]
  public static extern bool ms_mascotoptions_isTransferParsingToNodes(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setTransferParsingToNodes")]
  public static extern void ms_mascotoptions_setTransferParsingToNodes(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Four thread-count settings for different stages, each a plain int pair.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getMascotFileProcessingThreads")]
  public static extern int ms_mascotoptions_getMascotFileProcessingThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMascotFileProcessingThreads")]
  public static extern void ms_mascotoptions_setMascotFileProcessingThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getInputFileParsingThreads")]
  public static extern int ms_mascotoptions_getInputFileParsingThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setInputFileParsingThreads")]
  public static extern void ms_mascotoptions_setInputFileParsingThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getChunkReadingThreads")]
  public static extern int ms_mascotoptions_getChunkReadingThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setChunkReadingThreads")]
  public static extern void ms_mascotoptions_setChunkReadingThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getChunkPreparationThreads")]
  public static extern int ms_mascotoptions_getChunkPreparationThreads(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setChunkPreparationThreads")]
  public static extern void ms_mascotoptions_setChunkPreparationThreads(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_isMsrSqlQueriesInTransactions")]
  public static extern bool ms_mascotoptions_isMsrSqlQueriesInTransactions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setMsrSqlQueriesInTransactions")]
  public static extern void ms_mascotoptions_setMsrSqlQueriesInTransactions(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Named get rather than is, yet it returns bool like the is-prefixed getters; only the return
  /// type shows its kind.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_getAllowEmbeddedConfigInMimeInput")]
  public static extern bool ms_mascotoptions_getAllowEmbeddedConfigInMimeInput(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_mascotoptions_setAllowEmbeddedConfigInMimeInput")]
  public static extern void ms_mascotoptions_setAllowEmbeddedConfigInMimeInput(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_SWIGUpcast")]
  public static extern IntPtr ms_parseoptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_parseoptions")]
  public static extern void delete_ms_parseoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parseoptions__SWIG_0")]
  public static extern IntPtr new_ms_parseoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parseoptions__SWIG_1")]
  public static extern IntPtr new_ms_parseoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_defaultValues")]
  public static extern void ms_parseoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_copyFrom")]
  public static extern void ms_parseoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_isSectionAvailable")]
  public static extern bool ms_parseoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_setSectionAvailable")]
  public static extern void ms_parseoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Parse rules follow the count, clear, get by index, set by index and drop shape; getParseRule
  /// returns a raw address while setParseRule takes a handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_getNumberOfParseRules")]
  public static extern int ms_parseoptions_getNumberOfParseRules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_clearParseRules")]
  public static extern void ms_parseoptions_clearParseRules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_getParseRule")]
  public static extern IntPtr ms_parseoptions_getParseRule(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_setParseRule")]
  public static extern void ms_parseoptions_setParseRule(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_dropParseRule")]
  public static extern void ms_parseoptions_dropParseRule(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Takes a string and a handle and returns an int of the same type that setParseRule and
  /// dropParseRule take as their index.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_parseoptions_findOrAddParseRule")]
  public static extern int ms_parseoptions_findOrAddParseRule(HandleRef jarg1, string jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_parserule")]
  public static extern void delete_ms_parserule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parserule__SWIG_0")]
  public static extern IntPtr new_ms_parserule__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parserule__SWIG_1")]
  public static extern IntPtr new_ms_parserule__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_defaultValues")]
  public static extern void ms_parserule_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_copyFrom")]
  public static extern void ms_parserule_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_isAvailable")]
  public static extern bool ms_parserule_isAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_setAvailable")]
  public static extern void ms_parserule_setAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_getRuleStr")]
  public static extern string ms_parserule_getRuleStr(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_setRuleStr")]
  public static extern void ms_parserule_setRuleStr(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_parserule_plus")]
  public static extern void delete_ms_parserule_plus(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parserule_plus__SWIG_0")]
  public static extern IntPtr new_ms_parserule_plus__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_parserule_plus__SWIG_1")]
  public static extern IntPtr new_ms_parserule_plus__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_defaultValues")]
  public static extern void ms_parserule_plus_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_copyFrom")]
  public static extern void ms_parserule_plus_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// File type to search is an enum carried as int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_getFileTypeToSearch")]
  public static extern int ms_parserule_plus_getFileTypeToSearch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_setFileTypeToSearch")]
  public static extern void ms_parserule_plus_setFileTypeToSearch(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Holds a nested rule reachable as a raw address from the getter and set from a handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_getRule")]
  public static extern IntPtr ms_parserule_plus_getRule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_setRule")]
  public static extern void ms_parserule_plus_setRule(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Chop source is a uint; an int variable holding -1 cast to it in an unchecked context becomes
  /// 4294967295.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_getChopSource")]
  public static extern uint ms_parserule_plus_getChopSource(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_setChopSource")]
  public static extern void ms_parserule_plus_setChopSource(HandleRef jarg1, uint jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_getNameOfDB")]
  public static extern string ms_parserule_plus_getNameOfDB(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_parserule_plus_setNameOfDB")]
  public static extern void ms_parserule_plus_setNameOfDB(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_taxnodesfiles")]
  public static extern void delete_ms_taxnodesfiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxnodesfiles__SWIG_0")]
  public static extern IntPtr new_ms_taxnodesfiles__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxnodesfiles__SWIG_1")]
  public static extern IntPtr new_ms_taxnodesfiles__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_defaultValues")]
  public static extern void ms_taxnodesfiles_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_copyFrom")]
  public static extern void ms_taxnodesfiles_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Format is an enum carried as int and the file name a plain string; ms_taxspeciesfiles further
  /// down has the same two pairs.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_getFormat")]
  public static extern int ms_taxnodesfiles_getFormat(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_setFormat")]
  public static extern void ms_taxnodesfiles_setFormat(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_getFileName")]
  public static extern string ms_taxnodesfiles_getFileName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxnodesfiles_setFileName")]
  public static extern void ms_taxnodesfiles_setFileName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_SWIGUpcast")]
  public static extern IntPtr ms_taxonomyrules_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_taxonomyrules")]
  public static extern void delete_ms_taxonomyrules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxonomyrules__SWIG_0")]
  public static extern IntPtr new_ms_taxonomyrules__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxonomyrules__SWIG_1")]
  public static extern IntPtr new_ms_taxonomyrules__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_defaultValues")]
  public static extern void ms_taxonomyrules_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_copyFrom")]
  public static extern void ms_taxonomyrules_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isSectionAvailable")]
  public static extern bool ms_taxonomyrules_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setSectionAvailable")]
  public static extern void ms_taxonomyrules_setSectionAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isEnabled")]
  public static extern bool ms_taxonomyrules_isEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setEnabled")]
  public static extern void ms_taxonomyrules_setEnabled(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getIdentifier")]
  public static extern string ms_taxonomyrules_getIdentifier(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setIdentifier")]
  public static extern void ms_taxonomyrules_setIdentifier(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Error level is an int setting on the rules object, separate from the error-holder entry points
  /// on ms_errs.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getErrorLevel")]
  public static extern int ms_taxonomyrules_getErrorLevel(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setErrorLevel")]
  public static extern void ms_taxonomyrules_setErrorLevel(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isFromRefFile")]
  public static extern bool ms_taxonomyrules_isFromRefFile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setFromRefFile")]
  public static extern void ms_taxonomyrules_setFromRefFile(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isConcatRefFileLines")]
  public static extern bool ms_taxonomyrules_isConcatRefFileLines(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setConcatRefFileLines")]
  public static extern void ms_taxonomyrules_setConcatRefFileLines(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// The description line separator crosses as a single char. No CharSet is named on the attribute,
  /// so the default governs how the 16-bit C# char is converted for native code.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getDescriptionLineSep")]
  public static extern char ms_taxonomyrules_getDescriptionLineSep(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setDescriptionLineSep")]
  public static extern void ms_taxonomyrules_setDescriptionLineSep(HandleRef jarg1, char jarg2);

  /// <summary>
  /// No-break description line conditions are a string list with count, get by index, clear and
  /// append, but no set by index.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfNoBreakDescLineIf")]
  public static extern int ms_taxonomyrules_getNumberOfNoBreakDescLineIf(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNoBreakDescLineIf")]
  public static extern string ms_taxonomyrules_getNoBreakDescLineIf(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearNoBreakDescLineIf")]
  public static extern void ms_taxonomyrules_clearNoBreakDescLineIf(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendNoBreakDescLineIf")]
  public static extern void ms_taxonomyrules_appendNoBreakDescLineIf(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Species, str, nodes and gencode files each form a list of nested objects: count, get by index
  /// as a raw address, clear, and append by handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfSpeciesFiles")]
  public static extern int ms_taxonomyrules_getNumberOfSpeciesFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getSpeciesFile")]
  public static extern IntPtr ms_taxonomyrules_getSpeciesFile(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearSpeciesFiles")]
  public static extern void ms_taxonomyrules_clearSpeciesFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendSpeciesFile")]
  public static extern void ms_taxonomyrules_appendSpeciesFile(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfStrFiles")]
  public static extern int ms_taxonomyrules_getNumberOfStrFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getStrFile")]
  public static extern IntPtr ms_taxonomyrules_getStrFile(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearStrFiles")]
  public static extern void ms_taxonomyrules_clearStrFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendStrFile")]
  public static extern void ms_taxonomyrules_appendStrFile(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Single nested rule objects, getStrRule, getDefaultRule, getSrcDatabaseRule, getDoThisRuleFirst
  /// and getAccFromSpeciesLine, each pair an IntPtr getter with a HandleRef setter.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getStrRule")]
  public static extern IntPtr ms_taxonomyrules_getStrRule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setStrRule")]
  public static extern void ms_taxonomyrules_setStrRule(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfNodesFiles")]
  public static extern int ms_taxonomyrules_getNumberOfNodesFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNodesFile")]
  public static extern IntPtr ms_taxonomyrules_getNodesFile(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearNodesFiles")]
  public static extern void ms_taxonomyrules_clearNodesFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendNodesFile")]
  public static extern void ms_taxonomyrules_appendNodesFile(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfGencodeFiles")]
  public static extern int ms_taxonomyrules_getNumberOfGencodeFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getGencodeFile")]
  public static extern IntPtr ms_taxonomyrules_getGencodeFile(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearGencodeFiles")]
  public static extern void ms_taxonomyrules_clearGencodeFiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendGencodeFile")]
  public static extern void ms_taxonomyrules_appendGencodeFile(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getDefaultRule")]
  public static extern IntPtr ms_taxonomyrules_getDefaultRule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setDefaultRule")]
  public static extern void ms_taxonomyrules_setDefaultRule(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Prefix and suffix removes are string lists with count, get by index, clear and append.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfPrefixRemoves")]
  public static extern int ms_taxonomyrules_getNumberOfPrefixRemoves(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getPrefixRemove")]
  public static extern string ms_taxonomyrules_getPrefixRemove(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearPrefixRemoves")]
  public static extern void ms_taxonomyrules_clearPrefixRemoves(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendPrefixRemove")]
  public static extern void ms_taxonomyrules_appendPrefixRemove(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfSuffixRemoves")]
  public static extern int ms_taxonomyrules_getNumberOfSuffixRemoves(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getSuffixRemove")]
  public static extern string ms_taxonomyrules_getSuffixRemove(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearSuffixRemoves")]
  public static extern void ms_taxonomyrules_clearSuffixRemoves(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendSuffixRemove")]
  public static extern void ms_taxonomyrules_appendSuffixRemove(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getSrcDatabaseRule")]
  public static extern IntPtr ms_taxonomyrules_getSrcDatabaseRule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setSrcDatabaseRule")]
  public static extern void ms_taxonomyrules_setSrcDatabaseRule(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Per-database source rules are a list of nested objects with the same four operations as the
  /// file lists above.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getNumberOfPerDbSrcRules")]
  public static extern int ms_taxonomyrules_getNumberOfPerDbSrcRules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getPerDbSrcRule")]
  public static extern IntPtr ms_taxonomyrules_getPerDbSrcRule(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearPerDbSrcRules")]
  public static extern void ms_taxonomyrules_clearPerDbSrcRules(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_appendPerDbSrcRule")]
  public static extern void ms_taxonomyrules_appendPerDbSrcRule(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getDoThisRuleFirst")]
  public static extern IntPtr ms_taxonomyrules_getDoThisRuleFirst(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setDoThisRuleFirst")]
  public static extern void ms_taxonomyrules_setDoThisRuleFirst(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getAccFromSpeciesLine")]
  public static extern IntPtr ms_taxonomyrules_getAccFromSpeciesLine(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setAccFromSpeciesLine")]
  public static extern void ms_taxonomyrules_setAccFromSpeciesLine(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getQuickRefSearch")]
  public static extern string ms_taxonomyrules_getQuickRefSearch(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setQuickRefSearch")]
  public static extern void ms_taxonomyrules_setQuickRefSearch(HandleRef jarg1, string jarg2);

  /// <summary>
  /// DB-level tax id is an int with its own is- query and clear call besides get and set.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getDBLevelTaxId")]
  public static extern int ms_taxonomyrules_getDBLevelTaxId(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setDBLevelTaxId")]
  public static extern void ms_taxonomyrules_setDBLevelTaxId(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isDBLevelTaxId")]
  public static extern bool ms_taxonomyrules_isDBLevelTaxId(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_clearDBLevelTaxId")]
  public static extern void ms_taxonomyrules_clearDBLevelTaxId(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_isMitochondrialTranslation")]
  public static extern bool ms_taxonomyrules_isMitochondrialTranslation(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setMitochondrialTranslation")]
  public static extern void ms_taxonomyrules_setMitochondrialTranslation(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Species format regex strings are addressed by int index, with the index before the string in
  /// the setter.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_getSpeciesFormatRegex")]
  public static extern string ms_taxonomyrules_getSpeciesFormatRegex(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxonomyrules_setSpeciesFormatRegex")]
  public static extern void ms_taxonomyrules_setSpeciesFormatRegex(HandleRef jarg1, int jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_taxspeciesfiles")]
  public static extern void delete_ms_taxspeciesfiles(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxspeciesfiles__SWIG_0")]
  public static extern IntPtr new_ms_taxspeciesfiles__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_taxspeciesfiles__SWIG_1")]
  public static extern IntPtr new_ms_taxspeciesfiles__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_defaultValues")]
  public static extern void ms_taxspeciesfiles_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_copyFrom")]
  public static extern void ms_taxspeciesfiles_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_getFormat")]
  public static extern int ms_taxspeciesfiles_getFormat(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_setFormat")]
  public static extern void ms_taxspeciesfiles_setFormat(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_getFileName")]
  public static extern string ms_taxspeciesfiles_getFileName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_taxspeciesfiles_setFileName")]
  public static extern void ms_taxspeciesfiles_setFileName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// ms_unigeneoptions has copy, defaults and section availability calls and no other accessors in
  /// these declarations.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_unigeneoptions_SWIGUpcast")]
  public static extern IntPtr ms_unigeneoptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_unigeneoptions")]
  public static extern void delete_ms_unigeneoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_unigeneoptions__SWIG_0")]
  public static extern IntPtr new_ms_unigeneoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_unigeneoptions__SWIG_1")]
  public static extern IntPtr new_ms_unigeneoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_unigeneoptions_copyFrom")]
  public static extern void ms_unigeneoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_unigeneoptions_defaultValues")]
  public static extern void ms_unigeneoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_unigeneoptions_isSectionAvailable")]
  public static extern bool ms_unigeneoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_unigeneoptions_setSectionAvailable")]
  public static extern void ms_unigeneoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_wwwentry")]
  public static extern void delete_ms_wwwentry(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_wwwentry__SWIG_0")]
  public static extern IntPtr new_ms_wwwentry__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_wwwentry__SWIG_1")]
  public static extern IntPtr new_ms_wwwentry__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_defaultValues")]
  public static extern void ms_wwwentry_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_copyFrom")]
  public static extern void ms_wwwentry_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getName")]
  public static extern string ms_wwwentry_getName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setName")]
  public static extern void ms_wwwentry_setName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Type and parse rule are ints here, whereas ms_parserule_plus carries its rule as a nested
  /// object reached by IntPtr.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getType")]
  public static extern int ms_wwwentry_getType(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setType")]
  public static extern void ms_wwwentry_setType(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getParseRule")]
  public static extern int ms_wwwentry_getParseRule(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setParseRule")]
  public static extern void ms_wwwentry_setParseRule(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getHostName")]
  public static extern string ms_wwwentry_getHostName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setHostName")]
  public static extern void ms_wwwentry_setHostName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Port number is int here but uint in ms_computeraddress; a value moved between them needs a
  /// cast, and a negative int becomes a large uint, for example -1 to 4294967295, in an unchecked
  /// context.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getPortNumber")]
  public static extern int ms_wwwentry_getPortNumber(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setPortNumber")]
  public static extern void ms_wwwentry_setPortNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_getPath")]
  public static extern string ms_wwwentry_getPath(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwentry_setPath")]
  public static extern void ms_wwwentry_setPath(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_SWIGUpcast")]
  public static extern IntPtr ms_wwwoptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_wwwoptions")]
  public static extern void delete_ms_wwwoptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_wwwoptions__SWIG_0")]
  public static extern IntPtr new_ms_wwwoptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_wwwoptions__SWIG_1")]
  public static extern IntPtr new_ms_wwwoptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_defaultValues")]
  public static extern void ms_wwwoptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_copyFrom")]
  public static extern void ms_wwwoptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_isSectionAvailable")]
  public static extern bool ms_wwwoptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_setSectionAvailable")]
  public static extern void ms_wwwoptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_getNumberOfEntries")]
  public static extern int ms_wwwoptions_getNumberOfEntries(HandleRef jarg1);

  /// <summary>
  /// Entries can be fetched by int index or, through the next two calls, by name string for two
  /// kinds of entry; all three return raw addresses.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_getEntry")]
  public static extern IntPtr ms_wwwoptions_getEntry(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_getSeqEntryByName")]
  public static extern IntPtr ms_wwwoptions_getSeqEntryByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_getRepEntryByName")]
  public static extern IntPtr ms_wwwoptions_getRepEntryByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_clearEntries")]
  public static extern void ms_wwwoptions_clearEntries(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_appendEntry")]
  public static extern void ms_wwwoptions_appendEntry(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Entry list editing: clear, append by handle, set by index and handle, and drop by index.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_setEntry")]
  public static extern void ms_wwwoptions_setEntry(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_wwwoptions_dropEntry")]
  public static extern void ms_wwwoptions_dropEntry(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_buffer_logger_SWIGUpcast")]
  public static extern IntPtr ms_buffer_logger_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_buffer_logger")]
  public static extern void delete_ms_buffer_logger(HandleRef jarg1);

  /// <summary>
  /// Same constructor shapes as ms_logger: one uint argument or none.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_buffer_logger__SWIG_0")]
  public static extern IntPtr new_ms_buffer_logger__SWIG_0(uint jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_buffer_logger__SWIG_1")]
  public static extern IntPtr new_ms_buffer_logger__SWIG_1();

  /// <summary>
  /// flush returns a raw address rather than a string; the managed type and ownership for that
  /// address are decided by the wrapper.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_buffer_logger_flush")]
  public static extern IntPtr ms_buffer_logger_flush(HandleRef jarg1);

  /// <summary>
  /// onLogMessage forms repeat ms_logger's layouts exactly, eight parameters for SWIG_0 and seven
  /// for SWIG_1, as separate native symbols on the derived type.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_buffer_logger_onLogMessage__SWIG_0")]
  public static extern void ms_buffer_logger_onLogMessage__SWIG_0(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7, int jarg8);

  [DllImport("msparser", EntryPoint="CSharp_ms_buffer_logger_onLogMessage__SWIG_1")]
  public static extern void ms_buffer_logger_onLogMessage__SWIG_1(HandleRef jarg1, int jarg2, int jarg3, int jarg4, string jarg5, string jarg6, int jarg7);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_customproperty")]
  public static extern void delete_ms_customproperty(HandleRef jarg1);

  /// <summary>
  /// Single constructor form: no suffix and no arguments.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_customproperty")]
  public static extern IntPtr new_ms_customproperty();

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_defaultValues")]
  public static extern void ms_customproperty_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_copyFrom")]
  public static extern void ms_customproperty_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Properties are addressable by int number and by name string; getPropertyName and
  /// setPropertyName work by number.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getNumberOfProperties")]
  public static extern int ms_customproperty_getNumberOfProperties(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getPropertyName")]
  public static extern string ms_customproperty_getPropertyName(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropertyName")]
  public static extern void ms_customproperty_setPropertyName(HandleRef jarg1, int jarg2, string jarg3);

  /// <summary>
  /// findProperty and findPropertyBeginning each have a form with a trailing int after the name and
  /// one without; all four return an int.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_findProperty__SWIG_0")]
  public static extern int ms_customproperty_findProperty__SWIG_0(HandleRef jarg1, string jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_findProperty__SWIG_1")]
  public static extern int ms_customproperty_findProperty__SWIG_1(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_findPropertyBeginning__SWIG_0")]
  public static extern int ms_customproperty_findPropertyBeginning__SWIG_0(HandleRef jarg1, string jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_findPropertyBeginning__SWIG_1")]
  public static extern int ms_customproperty_findPropertyBeginning__SWIG_1(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getPropValStringByName")]
  public static extern string ms_customproperty_getPropValStringByName(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getPropValStringByNumber")]
  public static extern string ms_customproperty_getPropValStringByNumber(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getDelimiterByNumber")]
  public static extern string ms_customproperty_getDelimiterByNumber(HandleRef jarg1, int jarg2);

  /// <summary>
  /// appendProperty takes three strings and optionally a bool, appendText one string and optionally
  /// a bool.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_appendProperty__SWIG_0")]
  public static extern void ms_customproperty_appendProperty__SWIG_0(HandleRef jarg1, string jarg2, string jarg3, string jarg4, bool jarg5);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_appendProperty__SWIG_1")]
  public static extern void ms_customproperty_appendProperty__SWIG_1(HandleRef jarg1, string jarg2, string jarg3, string jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_appendText__SWIG_0")]
  public static extern void ms_customproperty_appendText__SWIG_0(HandleRef jarg1, string jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_appendText__SWIG_1")]
  public static extern void ms_customproperty_appendText__SWIG_1(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Typed setters by name each come in a form with a trailing bool and one without: string, char,
  /// int, 64-bit long, bool and double. The bool setter's full form has two bools in a row, value
  /// then trailing flag, so swapping them compiles.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValStringByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValStringByName__SWIG_0(HandleRef jarg1, string jarg2, string jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValStringByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValStringByName__SWIG_1(HandleRef jarg1, string jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValCharByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValCharByName__SWIG_0(HandleRef jarg1, string jarg2, char jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValCharByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValCharByName__SWIG_1(HandleRef jarg1, string jarg2, char jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValIntByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValIntByName__SWIG_0(HandleRef jarg1, string jarg2, int jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValIntByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValIntByName__SWIG_1(HandleRef jarg1, string jarg2, int jarg3);

  /// <summary>
  /// The Int and Int64 forms differ in range: 3000000000 needs this long form, and an unchecked
  /// cast of it to int gives -1294967296.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValInt64ByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValInt64ByName__SWIG_0(HandleRef jarg1, string jarg2, long jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValInt64ByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValInt64ByName__SWIG_1(HandleRef jarg1, string jarg2, long jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValBoolByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValBoolByName__SWIG_0(HandleRef jarg1, string jarg2, bool jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValBoolByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValBoolByName__SWIG_1(HandleRef jarg1, string jarg2, bool jarg3);

  /// <summary>
  /// The Float setter takes a double despite its name, so no precision is lost between managed code
  /// and this call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValFloatByName__SWIG_0")]
  public static extern void ms_customproperty_setPropValFloatByName__SWIG_0(HandleRef jarg1, string jarg2, double jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValFloatByName__SWIG_1")]
  public static extern void ms_customproperty_setPropValFloatByName__SWIG_1(HandleRef jarg1, string jarg2, double jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPropValStringByNumber")]
  public static extern void ms_customproperty_setPropValStringByNumber(HandleRef jarg1, int jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getDefaultDelimiter")]
  public static extern string ms_customproperty_getDefaultDelimiter(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setDefaultDelimiter")]
  public static extern void ms_customproperty_setDefaultDelimiter(HandleRef jarg1, string jarg2);

  /// <summary>
  /// delProp and delPropStart take a string, delPropByNumber an int and delNonEmpty nothing; all
  /// four return void.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_delProp")]
  public static extern void ms_customproperty_delProp(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_delPropStart")]
  public static extern void ms_customproperty_delPropStart(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_delNonEmpty")]
  public static extern void ms_customproperty_delNonEmpty(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_delPropByNumber")]
  public static extern void ms_customproperty_delPropByNumber(HandleRef jarg1, int jarg2);

  /// <summary>
  /// uncommentProp SWIG_0 takes an int and a string, SWIG_1 the int alone; both return the native
  /// bool.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_uncommentProp__SWIG_0")]
  public static extern bool ms_customproperty_uncommentProp__SWIG_0(HandleRef jarg1, int jarg2, string jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_uncommentProp__SWIG_1")]
  public static extern bool ms_customproperty_uncommentProp__SWIG_1(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_getPreceedingComments")]
  public static extern string ms_customproperty_getPreceedingComments(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_customproperty_setPreceedingComments")]
  public static extern void ms_customproperty_setPreceedingComments(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_SWIGUpcast")]
  public static extern IntPtr ms_clusterparams_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_clusterparams")]
  public static extern void delete_ms_clusterparams(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_clusterparams__SWIG_0")]
  public static extern IntPtr new_ms_clusterparams__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_clusterparams__SWIG_1")]
  public static extern IntPtr new_ms_clusterparams__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_defaultValues")]
  public static extern void ms_clusterparams_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_copyFrom")]
  public static extern void ms_clusterparams_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_isSectionAvailable")]
  public static extern bool ms_clusterparams_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setSectionAvailable")]
  public static extern void ms_clusterparams_setSectionAvailable(HandleRef jarg1, bool jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_isEnabled")]
  public static extern bool ms_clusterparams_isEnabled(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setEnabled")]
  public static extern void ms_clusterparams_setEnabled(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Master computer is a nested object: IntPtr getter and HandleRef setter.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getMasterComputer")]
  public static extern IntPtr ms_clusterparams_getMasterComputer(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setMasterComputer")]
  public static extern void ms_clusterparams_setMasterComputer(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getDefaultNodeOS")]
  public static extern int ms_clusterparams_getDefaultNodeOS(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setDefaultNodeOS")]
  public static extern void ms_clusterparams_setDefaultNodeOS(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getDefaultNodeHomeDir")]
  public static extern string ms_clusterparams_getDefaultNodeHomeDir(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setDefaultNodeHomeDir")]
  public static extern void ms_clusterparams_setDefaultNodeHomeDir(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getDefaultPort")]
  public static extern int ms_clusterparams_getDefaultPort(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setDefaultPort")]
  public static extern void ms_clusterparams_setDefaultPort(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getDefaultNodeHomeDirFromMaster")]
  public static extern string ms_clusterparams_getDefaultNodeHomeDirFromMaster(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setDefaultNodeHomeDirFromMaster")]
  public static extern void ms_clusterparams_setDefaultNodeHomeDirFromMaster(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getMascotNodeScript")]
  public static extern string ms_clusterparams_getMascotNodeScript(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setMascotNodeScript")]
  public static extern void ms_clusterparams_setMascotNodeScript(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getMascotNodeRebootScript")]
  public static extern string ms_clusterparams_getMascotNodeRebootScript(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setMascotNodeRebootScript")]
  public static extern void ms_clusterparams_setMascotNodeRebootScript(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Sub-clusters are appended as two ints at once, while ID and max CPU are read back by index
  /// through two separate calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getNumberOfSubClusters")]
  public static extern int ms_clusterparams_getNumberOfSubClusters(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_clearSubClusters")]
  public static extern void ms_clusterparams_clearSubClusters(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getSubClusterID")]
  public static extern int ms_clusterparams_getSubClusterID(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getSubClusterMaxCPU")]
  public static extern int ms_clusterparams_getSubClusterMaxCPU(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_appendSubCluster")]
  public static extern void ms_clusterparams_appendSubCluster(HandleRef jarg1, int jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getThisSubClusterID")]
  public static extern int ms_clusterparams_getThisSubClusterID(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setThisSubClusterID")]
  public static extern void ms_clusterparams_setThisSubClusterID(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getIPCTimeout")]
  public static extern int ms_clusterparams_getIPCTimeout(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setIPCTimeout")]
  public static extern void ms_clusterparams_setIPCTimeout(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getIPCLogging")]
  public static extern int ms_clusterparams_getIPCLogging(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setIPCLogging")]
  public static extern void ms_clusterparams_setIPCLogging(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getIPCLogfile")]
  public static extern string ms_clusterparams_getIPCLogfile(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setIPCLogfile")]
  public static extern void ms_clusterparams_setIPCLogfile(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getCheckNodesAliveFreq")]
  public static extern int ms_clusterparams_getCheckNodesAliveFreq(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setCheckNodesAliveFreq")]
  public static extern void ms_clusterparams_setCheckNodesAliveFreq(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getSecsToWaitForNodeAtStartup")]
  public static extern int ms_clusterparams_getSecsToWaitForNodeAtStartup(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setSecsToWaitForNodeAtStartup")]
  public static extern void ms_clusterparams_setSecsToWaitForNodeAtStartup(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_getNodeSequenceDatabaseDir")]
  public static extern string ms_clusterparams_getNodeSequenceDatabaseDir(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_setNodeSequenceDatabaseDir")]
  public static extern void ms_clusterparams_setNodeSequenceDatabaseDir(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Static constant reader, the same shape as ms_databaseoptions_NUM_THREADS_AUTO_DETECT_get.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_clusterparams_NUM_PROCESSORS_AUTO_DETECT_get")]
  public static extern int ms_clusterparams_NUM_PROCESSORS_AUTO_DETECT_get();

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_computeraddress")]
  public static extern void delete_ms_computeraddress(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_computeraddress__SWIG_0")]
  public static extern IntPtr new_ms_computeraddress__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_computeraddress__SWIG_1")]
  public static extern IntPtr new_ms_computeraddress__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_defaultValues")]
  public static extern void ms_computeraddress_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_copyFrom")]
  public static extern void ms_computeraddress_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_getInetAddress")]
  public static extern string ms_computeraddress_getInetAddress(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_setInetAddress")]
  public static extern void ms_computeraddress_setInetAddress(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_getHostName")]
  public static extern string ms_computeraddress_getHostName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_setHostName")]
  public static extern void ms_computeraddress_setHostName(HandleRef jarg1, string jarg2);

  /// <summary>
  /// Port is uint in both directions; values up to 4294967295 fit, and reading it into an int
  /// variable needs a cast.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_getPort")]
  public static extern uint ms_computeraddress_getPort(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_computeraddress_setPort")]
  public static extern void ms_computeraddress_setPort(HandleRef jarg1, uint jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_peptide_quant_key")]
  public static extern void delete_ms_peptide_quant_key(HandleRef jarg1);

  /// <summary>
  /// Seven constructor forms: none, two ints, three ints, one int, one string, a string and an int,
  /// and one handle. The one-int form is SWIG_3 and the string forms SWIG_4 and SWIG_5, so suffix
  /// numbers do not follow argument count.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_0")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_1")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_1(int jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_2")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_2(int jarg1, int jarg2, int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_3")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_3(int jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_4")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_4(string jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_5")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_5(string jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key__SWIG_6")]
  public static extern IntPtr new_ms_peptide_quant_key__SWIG_6(HandleRef jarg1);

  /// <summary>
  /// Two ints come back through out parameters alongside the bool result; native code writes them,
  /// and what they hold when the bool is false is up to it.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_getQueryAndRank")]
  public static extern bool ms_peptide_quant_key_getQueryAndRank(HandleRef jarg1, out int jarg2, out int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_getCharge")]
  public static extern bool ms_peptide_quant_key_getCharge(HandleRef jarg1, out int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_getID")]
  public static extern bool ms_peptide_quant_key_getID(HandleRef jarg1, out int jarg2);

  /// <summary>
  /// The out string is converted from native memory into a new managed string by the marshaller.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_getOpaqueString")]
  public static extern bool ms_peptide_quant_key_getOpaqueString(HandleRef jarg1, out string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_getOpaqueStringAndID")]
  public static extern bool ms_peptide_quant_key_getOpaqueStringAndID(HandleRef jarg1, out string jarg2, out int jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_isNil")]
  public static extern bool ms_peptide_quant_key_isNil(HandleRef jarg1);

  /// <summary>
  /// Static: builds a key from a string and returns its raw address; serialise goes the other way
  /// on an existing key, and serialisationFormatVersion reports a version string without any key.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_fromSerialisedString")]
  public static extern IntPtr ms_peptide_quant_key_fromSerialisedString(string jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_serialise")]
  public static extern string ms_peptide_quant_key_serialise(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_serialisationFormatVersion")]
  public static extern string ms_peptide_quant_key_serialisationFormatVersion();

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_peptide_quant_key_vector")]
  public static extern void delete_ms_peptide_quant_key_vector(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key_vector__SWIG_0")]
  public static extern IntPtr new_ms_peptide_quant_key_vector__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_key_vector__SWIG_1")]
  public static extern IntPtr new_ms_peptide_quant_key_vector__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_copyFrom")]
  public static extern void ms_peptide_quant_key_vector_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// append takes another vector and push a single key, both by handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_append")]
  public static extern void ms_peptide_quant_key_vector_append(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// Size as int and empty as bool are two separate native calls; reading size and then getting by
  /// index assumes nothing changes the vector between the calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_size")]
  public static extern int ms_peptide_quant_key_vector_size(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_empty")]
  public static extern bool ms_peptide_quant_key_vector_empty(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_push")]
  public static extern void ms_peptide_quant_key_vector_push(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// pop returns a raw address for the removed key; the managed wrapper's ownership flag has to
  /// match who owns that returned object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_pop")]
  public static extern IntPtr ms_peptide_quant_key_vector_pop(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_get")]
  public static extern IntPtr ms_peptide_quant_key_vector_get(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_set")]
  public static extern void ms_peptide_quant_key_vector_set(HandleRef jarg1, int jarg2, HandleRef jarg3);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_clear")]
  public static extern void ms_peptide_quant_key_vector_clear(HandleRef jarg1);

  /// <summary>
  /// swap exchanges contents with another vector given by handle; both wrappers stay alive for the
  /// call.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_key_vector_swap")]
  public static extern void ms_peptide_quant_key_vector_swap(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_peptide_quant_ratio")]
  public static extern void delete_ms_peptide_quant_ratio(HandleRef jarg1);

  /// <summary>
  /// Six constructor forms: SWIG_0 takes a handle, a string and a bool, SWIG_1 the handle and
  /// string, SWIG_2 adds a double, a bool and a double after the string, SWIG_3 and SWIG_4 each
  /// drop one trailing argument from that, and SWIG_5 takes only the handle.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_0")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_0(HandleRef jarg1, string jarg2, bool jarg3);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_1")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_1(HandleRef jarg1, string jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_2")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_2(HandleRef jarg1, string jarg2, double jarg3, bool jarg4, double jarg5);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_3")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_3(HandleRef jarg1, string jarg2, double jarg3, bool jarg4);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_4")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_4(HandleRef jarg1, string jarg2, double jarg3);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_peptide_quant_ratio__SWIG_5")]
  public static extern IntPtr new_ms_peptide_quant_ratio__SWIG_5(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_copyFrom")]
  public static extern void ms_peptide_quant_ratio_copyFrom(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// isMissing, isInfinite and getValue are three separate calls; checking both flags before
  /// reading the value makes three native calls.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_isMissing")]
  public static extern bool ms_peptide_quant_ratio_isMissing(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_isInfinite")]
  public static extern bool ms_peptide_quant_ratio_isInfinite(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_getValue")]
  public static extern double ms_peptide_quant_ratio_getValue(HandleRef jarg1);

  /// <summary>
  /// getKey returns a raw address for the ratio's key; a wrapper made from it needs its ownership
  /// flag set to match.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_getKey")]
  public static extern IntPtr ms_peptide_quant_ratio_getKey(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_getRatioName")]
  public static extern string ms_peptide_quant_ratio_getRatioName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_isExcluded")]
  public static extern bool ms_peptide_quant_ratio_isExcluded(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_peptide_quant_ratio_getWeight")]
  public static extern double ms_peptide_quant_ratio_getWeight(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_SWIGUpcast")]
  public static extern IntPtr ms_processoroptions_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_processoroptions")]
  public static extern void delete_ms_processoroptions(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_processoroptions__SWIG_0")]
  public static extern IntPtr new_ms_processoroptions__SWIG_0();

  [DllImport("msparser", EntryPoint="CSharp_new_ms_processoroptions__SWIG_1")]
  public static extern IntPtr new_ms_processoroptions__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_defaultValues")]
  public static extern void ms_processoroptions_defaultValues(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_copyFrom")]
  public static extern void ms_processoroptions_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_isSectionAvailable")]
  public static extern bool ms_processoroptions_isSectionAvailable(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_setSectionAvailable")]
  public static extern void ms_processoroptions_setSectionAvailable(HandleRef jarg1, bool jarg2);

  /// <summary>
  /// Processors are an int list with count, clear, get and append; databases below follow the same
  /// shape with raw addresses.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_getNumberOfProcessors")]
  public static extern int ms_processoroptions_getNumberOfProcessors(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_clearProcessors")]
  public static extern void ms_processoroptions_clearProcessors(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_getProcessor")]
  public static extern int ms_processoroptions_getProcessor(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_appendProcessor")]
  public static extern void ms_processoroptions_appendProcessor(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_getNumberOfDatabases")]
  public static extern int ms_processoroptions_getNumberOfDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_getDatabase")]
  public static extern IntPtr ms_processoroptions_getDatabase(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_clearDatabases")]
  public static extern void ms_processoroptions_clearDatabases(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processoroptions_appendDatabase")]
  public static extern void ms_processoroptions_appendDatabase(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_SWIGUpcast")]
  public static extern IntPtr ms_processors_SWIGUpcast(IntPtr jarg1);

  [DllImport("msparser", EntryPoint="CSharp_delete_ms_processors")]
  public static extern void delete_ms_processors(HandleRef jarg1);

  /// <summary>
  /// SWIG_0 takes a bool and an int, SWIG_1 one handle; no form takes no arguments.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_new_ms_processors__SWIG_0")]
  public static extern IntPtr new_ms_processors__SWIG_0(bool jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_new_ms_processors__SWIG_1")]
  public static extern IntPtr new_ms_processors__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_copyFrom")]
  public static extern void ms_processors_copyFrom(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumOnSystem")]
  public static extern int ms_processors_getNumOnSystem(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumAvailableToProcess")]
  public static extern int ms_processors_getNumAvailableToProcess(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_isProcessAffinitySupported")]
  public static extern bool ms_processors_isProcessAffinitySupported(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_isUseProcessesNotThreads")]
  public static extern bool ms_processors_isUseProcessesNotThreads(HandleRef jarg1);

  /// <summary>
  /// Returns ulong, a 64-bit unsigned value. Casting it to long turns a value with the top bit set
  /// into a negative number, for example 0x8000000000000000 to -9223372036854775808, so it should
  /// stay ulong on the managed side. The 2 variant below returns a raw address instead.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getWhichAvailableForMascot")]
  public static extern ulong ms_processors_getWhichAvailableForMascot(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getWhichAvailableForMascot2")]
  public static extern IntPtr ms_processors_getWhichAvailableForMascot2(HandleRef jarg1);

  /// <summary>
  /// Takes a logical CPU number as int; no bounds check here.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_isLogicalCPUAvailableForMascot")]
  public static extern bool ms_processors_isLogicalCPUAvailableForMascot(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumProcessorGroups")]
  public static extern int ms_processors_getNumProcessorGroups(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumPhysicalOnSystem")]
  public static extern int ms_processors_getNumPhysicalOnSystem(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getHyperThreadingState")]
  public static extern int ms_processors_getHyperThreadingState(HandleRef jarg1);

  /// <summary>
  /// getNumLogicalPerPhysical and getNumCores each have an int-argument form and a no-argument
  /// form.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumLogicalPerPhysical__SWIG_0")]
  public static extern int ms_processors_getNumLogicalPerPhysical__SWIG_0(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumLogicalPerPhysical__SWIG_1")]
  public static extern int ms_processors_getNumLogicalPerPhysical__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumCores__SWIG_0")]
  public static extern int ms_processors_getNumCores__SWIG_0(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getNumCores__SWIG_1")]
  public static extern int ms_processors_getNumCores__SWIG_1(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getPhysicalFromLogical")]
  public static extern int ms_processors_getPhysicalFromLogical(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getProcessorName")]
  public static extern string ms_processors_getProcessorName(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getMultithreadedName")]
  public static extern string ms_processors_getMultithreadedName(HandleRef jarg1);

  /// <summary>
  /// Another ulong result; the same signed-cast caution applies as for getWhichAvailableForMascot.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getHyperThreadedCPUsMask")]
  public static extern ulong ms_processors_getHyperThreadedCPUsMask(HandleRef jarg1);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_isPrimaryLogicalProcessor")]
  public static extern bool ms_processors_isPrimaryLogicalProcessor(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_isThreadedLogicalProcessor")]
  public static extern bool ms_processors_isThreadedLogicalProcessor(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getCoreFromLogical")]
  public static extern int ms_processors_getCoreFromLogical(HandleRef jarg1, int jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getHT_IDFromLogical")]
  public static extern int ms_processors_getHT_IDFromLogical(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Two ints in, one int out; both arguments are int, so their order is not checked by the
  /// compiler.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_getAutoDetectNumThreads")]
  public static extern int ms_processors_getAutoDetectNumThreads(HandleRef jarg1, int jarg2, int jarg3);

  /// <summary>
  /// The two setProcessAffinity forms have identical P/Invoke signatures, two handles each; they
  /// differ only in the native symbol, so each managed overload must call the right one, and a
  /// mismatch would compile.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_setProcessAffinity__SWIG_0")]
  public static extern bool ms_processors_setProcessAffinity__SWIG_0(HandleRef jarg1, HandleRef jarg2);

  [DllImport("msparser", EntryPoint="CSharp_ms_processors_setProcessAffinity__SWIG_1")]
  public static extern bool ms_processors_setProcessAffinity__SWIG_1(HandleRef jarg1, HandleRef jarg2);

  /// <summary>
  /// setThreadAffinity takes an int rather than a handle and returns the native bool.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_setThreadAffinity")]
  public static extern bool ms_processors_setThreadAffinity(HandleRef jarg1, int jarg2);

  /// <summary>
  /// Static constant reader; the name is kept as it stands.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_ms_processors_DEPRECATED_MAX_CORES_PER_LICENSE_get")]
  public static extern int ms_processors_DEPRECATED_MAX_CORES_PER_LICENSE_get();

  /// <summary>
  /// Destructor for the ms_errors base. ms_session.Dispose sets swigCMemOwn to false before calling
  /// base.Dispose, so for a session a base Dispose that checks that flag does not reach this call;
  /// delete_ms_session has already released the object.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_ms_errors")]
  public static extern void delete_ms_errors(HandleRef jarg1);

  /// <summary>
  /// Destructor for VectorString wrappers, taken by handle like every other delete_ entry point.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_VectorString")]
  public static extern void delete_VectorString(HandleRef jarg1);

  /// <summary>
  /// Destructor for vectori. ms_session.getSpoofableUsers builds its vectori with ownership set to
  /// true, so that wrapper is the one that releases its native storage through this call when
  /// disposed.
  /// </summary>
  [DllImport("msparser", EntryPoint="CSharp_delete_vectori")]
  public static extern void delete_vectori(HandleRef jarg1);
}

}

/*
 * Wraps a native logger and lets managed subclasses override its callbacks. Each public
 * constructor creates an owned native logger, then calls SwigDirectorConnect. That method uses
 * reflection to find which of four virtual methods the runtime type overrides and hands the native
 * side one delegate per override, or null. The native logger can then call onLogMessage,
 * getColsToOutput or setColsToOutput on the subclass. The parameter-type arrays filled by the
 * static constructor decide which signatures count as overrides.
 */
namespace quasanix.msparser;

using System;
using System.Runtime.InteropServices;

public class ms_logger : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;
  /// <summary>
  /// The delegates are held in fields so they stay reachable as long as this wrapper; the native
  /// side keeps only callable pointers to them, which the garbage collector does not track.
  /// </summary>
  private SwigDelegatems_logger_0 swigDelegate0;
  private SwigDelegatems_logger_1 swigDelegate1;
  private SwigDelegatems_logger_2 swigDelegate2;
  private SwigDelegatems_logger_3 swigDelegate3;
  /// <summary>
  /// Exact parameter lists that candidate methods must match; filled once by the static constructor
  /// before any instance is built.
  /// </summary>
  private static Type[] swigMethodTypes0;
  private static Type[] swigMethodTypes1;
  private static Type[] swigMethodTypes2;
  private static Type[] swigMethodTypes3;

  internal ms_logger(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_logger obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_logger obj) {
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

  ~ms_logger() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_logger(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Connecting needs swigCPtr, so it follows native creation; if the type overrides nothing, all
  /// four delegates passed are null.
  /// </summary>
  public ms_logger(uint colsToOutput) : this(msparserPINVOKE.new_ms_logger__SWIG_0(colsToOutput), true) {
    SwigDirectorConnect();
  }

  public ms_logger() : this(msparserPINVOKE.new_ms_logger__SWIG_1(), true) {
    SwigDirectorConnect();
  }

  /// <summary>
  /// Both enums cross the boundary as ints, and a pending native error is rethrown after the call.
  /// </summary>
  public virtual void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    msparserPINVOKE.ms_logger_onLogMessage__SWIG_0(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
    msparserPINVOKE.ms_logger_onLogMessage__SWIG_1(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public virtual uint getColsToOutput() {
    // When a subclass overrides this, the explicit native entry point is used, so a
    // base.getColsToOutput() call from the override reaches the native implementation instead of
    // being routed through the delegate back to the override.
    uint ret = (SwigDerivedClassHasMethod("getColsToOutput", swigMethodTypes2)) ? msparserPINVOKE.ms_logger_getColsToOutputSwigExplicitms_logger(swigCPtr) : msparserPINVOKE.ms_logger_getColsToOutput(swigCPtr);
    return ret;
  }

  public virtual void setColsToOutput(uint colsToOutput) {
    // Chooses between the explicit and the ordinary native setter by the same override test as
    // getColsToOutput.
    if (SwigDerivedClassHasMethod("setColsToOutput", swigMethodTypes3)) msparserPINVOKE.ms_logger_setColsToOutputSwigExplicitms_logger(swigCPtr, colsToOutput); else msparserPINVOKE.ms_logger_setColsToOutput(swigCPtr, colsToOutput);
  }

  public string formatMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    string ret = msparserPINVOKE.ms_logger_formatMessage(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getHeaderLine() {
    string ret = msparserPINVOKE.ms_logger_getHeaderLine(swigCPtr);
    return ret;
  }

  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("onLogMessage", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_logger_0(SwigDirectorMethodonLogMessage__SWIG_0);
    if (SwigDerivedClassHasMethod("onLogMessage", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_logger_1(SwigDirectorMethodonLogMessage__SWIG_1);
    if (SwigDerivedClassHasMethod("getColsToOutput", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_logger_2(SwigDirectorMethodgetColsToOutput);
    if (SwigDerivedClassHasMethod("setColsToOutput", swigMethodTypes3))
      swigDelegate3 = new SwigDelegatems_logger_3(SwigDirectorMethodsetColsToOutput);
    msparserPINVOKE.ms_logger_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2, swigDelegate3);
  }

  /// <summary>
  /// Scans all public and non-public instance methods of the runtime type and keeps those whose
  /// name matches and whose parameter types equal methodTypes position by position; a different
  /// count or any differing type rejects the candidate.
  /// </summary>
  private bool SwigDerivedClassHasMethod(string methodName, Type[] methodTypes) {
    System.Reflection.MethodInfo[] methodInfos = this.GetType().GetMethods(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
    foreach (System.Reflection.MethodInfo methodInfo in methodInfos) {
      if (methodInfo.DeclaringType == null)
        continue;
      if (methodInfo.Name != methodName)
        continue;
      System.Reflection.ParameterInfo[] parameters = methodInfo.GetParameters();
      if (parameters.Length != methodTypes.Length)
        continue;
      bool parametersMatch = true;
      for (int i = 0; i < parameters.Length; i++) {
        if (parameters[i].ParameterType != methodTypes[i]) {
          parametersMatch = false;
          break;
        }
      }
      if (!parametersMatch)
        continue;
      // Counts only a virtual method declared in a subclass whose base definition lies elsewhere;
      // for a subclass overriding getColsToOutput, DeclaringType is the subclass and the base
      // definition's is ms_logger, so this returns true, while a plain ms_logger fails the
      // subclass test.
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_logger)) &&
          methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType) {
        return true;
      }
    }
    return false;
  }

  /// <summary>
  /// Native callbacks arrive as plain ints; casting back to the enum types and calling the virtual
  /// method dispatches to the subclass override.
  /// </summary>
  private void SwigDirectorMethodonLogMessage__SWIG_0(int eSeverity, int eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    onLogMessage((ms_loggingmonitor.Level_e)eSeverity, (ms_loggingmonitor.Source_e)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
  }

  private void SwigDirectorMethodonLogMessage__SWIG_1(int eSeverity, int eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
    onLogMessage((ms_loggingmonitor.Level_e)eSeverity, (ms_loggingmonitor.Source_e)eSource, lMsgId, text, srcFileName, srcFileLineNum);
  }

  private uint SwigDirectorMethodgetColsToOutput() {
    return getColsToOutput();
  }

  private void SwigDirectorMethodsetColsToOutput(uint colsToOutput) {
    setColsToOutput(colsToOutput);
  }

  /// <summary>
  /// Each column is a distinct power of two, so columns combine by bitwise OR; COL_LOGGER_DEFAULTS
  /// is 2|16|64|128|256|512|2048|16384 = 19410.
  /// </summary>
  public enum LogOutputColumns_e {
    COL_ASC_TIME = 1,
    COL_ISO8601_TIME = 2,
    COL_IP_ADDRESS = 4,
    COL_MSG_NUM_DEC = 8,
    COL_MSG_NUM_HEX = 16,
    COL_SEVERITY_NUM = 32,
    COL_SEVERITY_TXT = 64,
    COL_MSG_SOURCE_TXT = 128,
    COL_SRC_FILE = 256,
    COL_SRC_LINENUM = 512,
    COL_THREAD_ID = 1024,
    COL_MSG = 2048,
    COL_TSV = 4096,
    COL_QUOTES = 8192,
    COL_HEADERS = 16384,
    COL_LOGGER_DEFAULTS = COL_ISO8601_TIME | COL_MSG_NUM_HEX | COL_SEVERITY_TXT | COL_MSG_SOURCE_TXT | COL_SRC_FILE | COL_SRC_LINENUM | COL_MSG | COL_HEADERS
  }

  public delegate void SwigDelegatems_logger_0(int eSeverity, int eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId);
  public delegate void SwigDelegatems_logger_1(int eSeverity, int eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum);
  public delegate uint SwigDelegatems_logger_2();
  public delegate void SwigDelegatems_logger_3(uint colsToOutput);

  /// <summary>
  /// The arrays must mirror the virtual methods' parameter lists; swigMethodTypes0 and
  /// swigMethodTypes1 both name onLogMessage and differ only in the trailing int, so the two
  /// overloads are told apart by length, and an override with other parameter types gets no
  /// delegate.
  /// </summary>
  static ms_logger() {
    swigMethodTypes0 = new Type[] { typeof(ms_loggingmonitor.Level_e), typeof(ms_loggingmonitor.Source_e), typeof(int), typeof(string), typeof(string), typeof(int), typeof(int) };
    swigMethodTypes1 = new Type[] { typeof(ms_loggingmonitor.Level_e), typeof(ms_loggingmonitor.Source_e), typeof(int), typeof(string), typeof(string), typeof(int) };
    swigMethodTypes2 = new Type[] {  };
    swigMethodTypes3 = new Type[] { typeof(uint) };
  }
}

/*
 * Exposes a native logger that writes log messages to standard output, as a subclass of ms_logger.
 * Its constructors create the native object, optionally with a column count, and the wrapper owns
 * that object until it is disposed or released. Both onLogMessage overrides pass the severity and
 * source enums as ints to the native logger and rethrow any pending native exception.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_stdout_logger : ms_logger {
  private HandleRef swigCPtr;

  internal ms_stdout_logger(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_stdout_logger_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_stdout_logger obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_stdout_logger obj) {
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

  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if(swigCMemOwn) {
          swigCMemOwn = false;
          // Only an owning wrapper deletes the native logger. Clearing the flag first means a
          // second Dispose cannot delete it again.
          msparserPINVOKE.delete_ms_stdout_logger(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// colsToOutput goes unchanged to the native constructor, and the parameterless constructor calls
  /// a separate native entry point without it.
  /// </summary>
  public ms_stdout_logger(uint colsToOutput) : this(msparserPINVOKE.new_ms_stdout_logger__SWIG_0(colsToOutput), true) {
  }

  public ms_stdout_logger() : this(msparserPINVOKE.new_ms_stdout_logger__SWIG_1(), true) {
  }

  /// <summary>
  /// This overload carries a context id. The other overload omits it and reaches a different native
  /// entry point.
  /// </summary>
  public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
    msparserPINVOKE.ms_stdout_logger_onLogMessage__SWIG_0(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
    msparserPINVOKE.ms_stdout_logger_onLogMessage__SWIG_1(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

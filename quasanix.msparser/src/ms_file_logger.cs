namespace quasanix.msparser {
    using System;
    using System.Runtime.InteropServices;

public class ms_file_logger : ms_logger {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer and this class keeps the original, so each level calls
  /// native code with the address of its own part.
  /// </summary>
  internal ms_file_logger(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_file_logger_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_file_logger obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_file_logger obj) {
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
        if (swigCMemOwn) {
          // The ownership flag is inherited, and it is cleared before base.Dispose runs, so the
          // base sees the object as not owned.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_file_logger(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

    public ms_file_logger(string logFileName, uint colsToOutput) : this(msparserPINVOKE.new_ms_file_logger__SWIG_0(logFileName, colsToOutput), true) {
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public ms_file_logger(string logFileName) : this(msparserPINVOKE.new_ms_file_logger__SWIG_1(logFileName), true) {
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public string getLogFilename() {
      string ret = msparserPINVOKE.ms_file_logger_getLogFilename(swigCPtr);
      return ret;
    }

    public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum, int lContextId) {
      msparserPINVOKE.ms_file_logger_onLogMessage__SWIG_0(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum, lContextId);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public override void onLogMessage(ms_loggingmonitor.Level_e eSeverity, ms_loggingmonitor.Source_e eSource, int lMsgId, string text, string srcFileName, int srcFileLineNum) {
      msparserPINVOKE.ms_file_logger_onLogMessage__SWIG_1(swigCPtr, (int)eSeverity, (int)eSource, lMsgId, text, srcFileName, srcFileLineNum);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

}

}

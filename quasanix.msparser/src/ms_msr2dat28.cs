/*
 * Wraps a native converter object, reached through msparserPINVOKE, that is built from an
 * ms_mascotresfile_msr result file and returns its output one string at a time. The wrapper keeps
 * its own handle to the native object, while the ms_errors base holds an upcast pointer to that
 * same object. The include methods set options such as the index section and the query ions lines.
 * rewind, getCurrentLineNumber and getNextLine then read through line state that lives on the
 * native side.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_msr2dat28 : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer upcast to its ms_errors part, while swigCPtr keeps the derived
  /// pointer that every call in this class uses.
  /// </summary>
  internal ms_msr2dat28(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_msr2dat28_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so the native side receives a null pointer instead of
  /// this method throwing.
  /// </summary>
  internal static HandleRef getCPtr(ms_msr2dat28 obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands native ownership to the caller. The flag is cleared before Dispose so the native object
  /// survives, and the returned handle becomes the caller's to delete; a null argument yields a
  /// zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_msr2dat28 obj) {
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
  /// The lock serialises disposal. The zero-handle test makes repeated calls skip the native
  /// delete, and clearing the flag before deleting keeps a second pass from deleting twice;
  /// base.Dispose still runs every time.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_msr2dat28(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  /// <summary>
  /// Passing true makes this wrapper the owner of the new native converter; an exception the native
  /// constructor left pending is rethrown here as a .NET exception.
  /// </summary>
  public ms_msr2dat28(ms_mascotresfile_msr resfile) : this(msparserPINVOKE.new_ms_msr2dat28(ms_mascotresfile_msr.getCPtr(resfile)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public bool isConversionSupported() {
    bool ret = msparserPINVOKE.ms_msr2dat28_isConversionSupported(swigCPtr);
    return ret;
  }

  public void includeIndexSection(bool maybe) {
    msparserPINVOKE.ms_msr2dat28_includeIndexSection(swigCPtr, maybe);
  }

  public bool isIndexSectionIncluded() {
    bool ret = msparserPINVOKE.ms_msr2dat28_isIndexSectionIncluded(swigCPtr);
    return ret;
  }

  public void includeQuerySectionIonsLines(bool maybe) {
    msparserPINVOKE.ms_msr2dat28_includeQuerySectionIonsLines(swigCPtr, maybe);
  }

  public bool isQuerySectionIonsLinesIncluded() {
    bool ret = msparserPINVOKE.ms_msr2dat28_isQuerySectionIonsLinesIncluded(swigCPtr);
    return ret;
  }

  public void rewind() {
    msparserPINVOKE.ms_msr2dat28_rewind(swigCPtr);
  }

  public int getCurrentLineNumber() {
    int ret = msparserPINVOKE.ms_msr2dat28_getCurrentLineNumber(swigCPtr);
    return ret;
  }

  public string getNextLine() {
    string ret = msparserPINVOKE.ms_msr2dat28_getNextLine(swigCPtr);
    return ret;
  }

}

}

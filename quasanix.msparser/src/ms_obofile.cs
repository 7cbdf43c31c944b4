/*
 * Wraps a native object, reached through msparserPINVOKE, whose entries are looked up by id or by
 * a tag and value pair, and which can split one line into tag, value and comment. It can be
 * created empty, from a file name, or as a copy of another instance, and each public constructor
 * makes the wrapper own the native object it creates. Dispose deletes that object only while
 * ownership is held, then lets the ms_errors base release its own part.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_obofile : ms_errors {
  private HandleRef swigCPtr;

  /// <summary>
  /// swigCPtr keeps the derived pointer, and the base gets the ms_errors upcast of the same native
  /// object.
  /// </summary>
  internal ms_obofile(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_obofile_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_obofile obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// The flag is cleared before Dispose so the native object is not deleted, and the caller takes
  /// over the returned handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_obofile obj) {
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
  /// Locked and guarded by the zero-handle test, so a second call neither deletes again nor touches
  /// a freed pointer.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_obofile(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }
  public ms_obofile() : this(msparserPINVOKE.new_ms_obofile__SWIG_0(), true) {
  }

  public ms_obofile(string oboFileName) : this(msparserPINVOKE.new_ms_obofile__SWIG_1(oboFileName), true) {
  }

  /// <summary>
  /// getCPtr passes a null right as a zero pointer, and a failure the native copy records is
  /// rethrown after the call.
  /// </summary>
  public ms_obofile(ms_obofile right) : this(msparserPINVOKE.new_ms_obofile__SWIG_2(ms_obofile.getCPtr(right)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_obofile right) {
    msparserPINVOKE.ms_obofile_copyFrom(swigCPtr, ms_obofile.getCPtr(right));
  }

  public void defaultValues() {
    msparserPINVOKE.ms_obofile_defaultValues(swigCPtr);
  }

  /// <summary>
  /// The VectorString is created as the owner of the native result, so disposing it frees that
  /// vector.
  /// </summary>
  public VectorString getItemFromId(string id) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_obofile_getItemFromId(swigCPtr, id), true);
    return ret;
  }

  public string findIDFromTagValue(string tag, string value) {
    string ret = msparserPINVOKE.ms_obofile_findIDFromTagValue(swigCPtr, tag, value);
    return ret;
  }

  /// <summary>
  /// The native call fills all three out strings, and then any pending native exception is
  /// rethrown.
  /// </summary>
  public void parseLine(string str, out string tag, out string value, out string comment) {
    msparserPINVOKE.ms_obofile_parseLine(swigCPtr, str, out tag, out value, out comment);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public int getNumberOfEntries() {
    int ret = msparserPINVOKE.ms_obofile_getNumberOfEntries(swigCPtr);
    return ret;
  }

}

}

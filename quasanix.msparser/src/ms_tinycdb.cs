/*
 * Wraps a native key/value index file, letting callers open it and look values up by key, or build
 * it by saving strings, file offsets and ints under keys. Each method forwards to msparserPINVOKE
 * with the stored pointer. The wrapper enforces no order between prepareToCreate, the save calls
 * and finishCreate, nor between openIndexFile and the lookups. Lookups and the offset and int
 * savers rethrow any pending native exception. The open, create and string-save calls report
 * failure only through their bool result.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_tinycdb : ms_errors {
  private HandleRef swigCPtr;

  internal ms_tinycdb(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_tinycdb_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_tinycdb obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws when this wrapper does not own the native object. Otherwise it hands the pointer to the
  /// caller and disposes without deleting.
  /// </summary>
  internal static HandleRef swigRelease(ms_tinycdb obj) {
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
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_tinycdb(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// The only public constructor, so every instance created from managed code owns its native
  /// object and deletes it on Dispose.
  /// </summary>
  public ms_tinycdb(string indexFileName, string versionNumber, string sourceFileName) : this(msparserPINVOKE.new_ms_tinycdb(indexFileName, versionNumber, sourceFileName), true) {
  }

  public string getIndexFileName() {
    string ret = msparserPINVOKE.ms_tinycdb_getIndexFileName(swigCPtr);
    return ret;
  }

  public void setIndexFileName(string filename) {
    msparserPINVOKE.ms_tinycdb_setIndexFileName(swigCPtr, filename);
  }

  /// <summary>
  /// The result is the native success flag with no exception check, so a failed open is seen only
  /// as false.
  /// </summary>
  public bool openIndexFile(bool mayRetryBuilding) {
    bool ret = msparserPINVOKE.ms_tinycdb_openIndexFile(swigCPtr, mayRetryBuilding);
    return ret;
  }

  public void closeIndexFile() {
    msparserPINVOKE.ms_tinycdb_closeIndexFile(swigCPtr);
  }

  public bool isPossibleToCreate() {
    bool ret = msparserPINVOKE.ms_tinycdb_isPossibleToCreate(swigCPtr);
    return ret;
  }

  public bool isOpenForReading() {
    bool ret = msparserPINVOKE.ms_tinycdb_isOpenForReading(swigCPtr);
    return ret;
  }

  public bool isCreating() {
    bool ret = msparserPINVOKE.ms_tinycdb_isCreating(swigCPtr);
    return ret;
  }

  public bool prepareToCreate() {
    bool ret = msparserPINVOKE.ms_tinycdb_prepareToCreate(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The explicit lengths are passed alongside the strings. The shorter overloads call different
  /// native entry points, so any lengths they use are chosen there.
  /// </summary>
  public bool saveValueForKey(string keyName, string value, uint keyNameLen, uint valueLen) {
    bool ret = msparserPINVOKE.ms_tinycdb_saveValueForKey__SWIG_0(swigCPtr, keyName, value, keyNameLen, valueLen);
    return ret;
  }

  public bool saveValueForKey(string keyName, string value, uint keyNameLen) {
    bool ret = msparserPINVOKE.ms_tinycdb_saveValueForKey__SWIG_1(swigCPtr, keyName, value, keyNameLen);
    return ret;
  }

  public bool saveValueForKey(string keyName, string value) {
    bool ret = msparserPINVOKE.ms_tinycdb_saveValueForKey__SWIG_2(swigCPtr, keyName, value);
    return ret;
  }

  public bool finishCreate() {
    bool ret = msparserPINVOKE.ms_tinycdb_finishCreate(swigCPtr);
    return ret;
  }

  public string getValueFromKey(string keyName, int count) {
    // count is forwarded as given. An error recorded by the native lookup becomes a thrown
    // exception after the call returns, before ret is used.
    string ret = msparserPINVOKE.ms_tinycdb_getValueFromKey__SWIG_0(swigCPtr, keyName, count);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getValueFromKey(string keyName) {
    string ret = msparserPINVOKE.ms_tinycdb_getValueFromKey__SWIG_1(swigCPtr, keyName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public VectorString getAllValuesFromKey(string keyName) {
    // The VectorString is constructed with ownership true, so disposing it is the caller's job.
    VectorString ret = new VectorString(msparserPINVOKE.ms_tinycdb_getAllValuesFromKey(swigCPtr, keyName), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public long getFileOffsetFromKey(string keyName) {
    // The offset travels as a 64-bit long in both directions, matching saveFileOffsetForKey.
    long ret = msparserPINVOKE.ms_tinycdb_getFileOffsetFromKey(swigCPtr, keyName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveFileOffsetForKey(string keyName, long offset) {
    bool ret = msparserPINVOKE.ms_tinycdb_saveFileOffsetForKey(swigCPtr, keyName, offset);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getIntFromKey(string keyName) {
    int ret = msparserPINVOKE.ms_tinycdb_getIntFromKey__SWIG_0(swigCPtr, keyName);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int getIntFromKey(string keyName, SWIGTYPE_p_bool found) {
    // found is forwarded by its native pointer rather than by value.
    int ret = msparserPINVOKE.ms_tinycdb_getIntFromKey__SWIG_1(swigCPtr, keyName, SWIGTYPE_p_bool.getCPtr(found));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool saveIntForKey(string keyName, int value) {
    bool ret = msparserPINVOKE.ms_tinycdb_saveIntForKey(swigCPtr, keyName, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public int makeExists(string key) {
    // Returns the native int unchanged and, unlike the other key methods, does no
    // pending-exception check.
    int ret = msparserPINVOKE.ms_tinycdb_makeExists(swigCPtr, key);
    return ret;
  }

}

}

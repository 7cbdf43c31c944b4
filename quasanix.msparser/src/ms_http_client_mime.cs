/*
 * Wraps a native list of MIME parts, each a name and value with an optional filename and content
 * type. Parts can be appended, read, changed or erased by one-based position, then formatted into
 * a string with a boundary. The static formatHeader builds a header for either content type
 * without an instance. Ownership uses a swigCMemOwn flag, a finalizer fallback and a locked
 * Dispose that deletes at most once. Index accessors return native results unchecked, while
 * appends, setters and formatting rethrow native exceptions left pending.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_http_client_mime : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_http_client_mime(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_client_mime obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_http_client_mime obj) {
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
  /// Runs only if Dispose() was skipped, and still deletes an owned native list.
  /// </summary>
  ~ms_http_client_mime() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The flag is cleared before the native delete, and the handle is zeroed, so a second Dispose or
  /// the finalizer does nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_client_mime(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// CT_MIXED is 0 and CT_FORMDATA is 1. formatHeader casts the member to int for the native call,
  /// so native code sees these positional values.
  /// </summary>
  public enum ContentType {
    CT_MIXED,
    CT_FORMDATA
  }

  /// <summary>
  /// Static, so no list or handle is involved. A native failure is rethrown.
  /// </summary>
  public static string formatHeader(string boundary, ms_http_client_mime.ContentType contentType) {
    string ret = msparserPINVOKE.ms_http_client_mime_formatHeader(boundary, (int)contentType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public void append(string name, string value) {
    msparserPINVOKE.ms_http_client_mime_append(swigCPtr, name, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void appendFile(string name, string filename, string contentType, string prefixData) {
    msparserPINVOKE.ms_http_client_mime_appendFile__SWIG_0(swigCPtr, name, filename, contentType, prefixData);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void appendFile(string name, string filename, string contentType) {
    msparserPINVOKE.ms_http_client_mime_appendFile__SWIG_1(swigCPtr, name, filename, contentType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// getCount and count call separate native entry points, and each passes only the handle.
  /// </summary>
  public int getCount() {
    int ret = msparserPINVOKE.ms_http_client_mime_getCount(swigCPtr);
    return ret;
  }

  public int count() {
    int ret = msparserPINVOKE.ms_http_client_mime_count(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The index goes to native code unchanged. There is no managed range check and no
  /// pending-exception check afterwards, and the same holds for the other index readers.
  /// </summary>
  public string getName(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_getName(swigCPtr, oneBasedIndex);
    return ret;
  }

  public string name(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_name(swigCPtr, oneBasedIndex);
    return ret;
  }

  public string getValue(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_getValue(swigCPtr, oneBasedIndex);
    return ret;
  }

  public string value(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_value(swigCPtr, oneBasedIndex);
    return ret;
  }

  public bool hasFilename(int oneBasedIndex) {
    bool ret = msparserPINVOKE.ms_http_client_mime_hasFilename(swigCPtr, oneBasedIndex);
    return ret;
  }

  public string getFilename(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_getFilename(swigCPtr, oneBasedIndex);
    return ret;
  }

  public string filename(int oneBasedIndex) {
    string ret = msparserPINVOKE.ms_http_client_mime_filename(swigCPtr, oneBasedIndex);
    return ret;
  }

  /// <summary>
  /// Unlike the index readers, the setters check for and rethrow a pending native exception.
  /// </summary>
  public void setValue(int oneBasedIndex, string value) {
    msparserPINVOKE.ms_http_client_mime_setValue(swigCPtr, oneBasedIndex, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setValueWithFilename(int oneBasedIndex, string value, string filename, string contentType) {
    msparserPINVOKE.ms_http_client_mime_setValueWithFilename(swigCPtr, oneBasedIndex, value, filename, contentType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Unlike setValue, erase does no pending-exception check after the native call.
  /// </summary>
  public void erase(int oneBasedIndex) {
    msparserPINVOKE.ms_http_client_mime_erase(swigCPtr, oneBasedIndex);
  }

  /// <summary>
  /// CONTENT_CONTINUES is 0 and CONTENT_TERMINATES is 1 when cast to int for format.
  /// </summary>
  public enum Continuation {
    CONTENT_CONTINUES,
    CONTENT_TERMINATES
  }

  public string format(string boundary, ms_http_client_mime.Continuation continuation) {
    string ret = msparserPINVOKE.ms_http_client_mime_format(swigCPtr, boundary, (int)continuation);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Takes ownership of a freshly created native list, so Dispose or the finalizer deletes it.
  /// </summary>
  public ms_http_client_mime() : this(msparserPINVOKE.new_ms_http_client_mime(), true) {
  }

}

}

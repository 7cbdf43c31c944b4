/*
 * Wraps one native MIME part: a name and value with an optional filename and content type, read
 * through accessors and replaced through setters. Ownership follows the same flag, finalizer and
 * locked Dispose pattern as ms_http_client_mime. Constructors and setters that take strings
 * rethrow any native exception left pending, while the accessors return native results unchecked.
 */
namespace quasanix.msparser {
using System;
using System.Runtime.InteropServices;

public class ms_http_client_mime_item : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_http_client_mime_item(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_http_client_mime_item obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws unless this wrapper owns the part. It reads the handle before Dispose zeroes it, and
  /// the cleared flag stops Dispose from deleting the part being handed over.
  /// </summary>
  internal static HandleRef swigRelease(ms_http_client_mime_item obj) {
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

  ~ms_http_client_mime_item() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// Clearing the flag before the native delete and zeroing the handle make repeated or
  /// finalizer-driven calls do nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_http_client_mime_item(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// The parameterless form does no pending-exception check.
  /// </summary>
  public ms_http_client_mime_item() : this(msparserPINVOKE.new_ms_http_client_mime_item__SWIG_0(), true) {
  }

  public ms_http_client_mime_item(string name, string value) : this(msparserPINVOKE.new_ms_http_client_mime_item__SWIG_1(name, value), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The four-argument form also supplies a filename and content type. As with the two-argument
  /// form, a pending native failure is thrown once the wrapper exists.
  /// </summary>
  public ms_http_client_mime_item(string name, string value, string filename, string contentType) : this(msparserPINVOKE.new_ms_http_client_mime_item__SWIG_2(name, value, filename, contentType), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public string name() {
    string ret = msparserPINVOKE.ms_http_client_mime_item_name(swigCPtr);
    return ret;
  }

  public string value() {
    string ret = msparserPINVOKE.ms_http_client_mime_item_value(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The native answer is passed straight through with no pending-exception check.
  /// </summary>
  public bool hasFilename() {
    bool ret = msparserPINVOKE.ms_http_client_mime_item_hasFilename(swigCPtr);
    return ret;
  }

  public string filename() {
    string ret = msparserPINVOKE.ms_http_client_mime_item_filename(swigCPtr);
    return ret;
  }

  public string contentType() {
    string ret = msparserPINVOKE.ms_http_client_mime_item_contentType(swigCPtr);
    return ret;
  }

  public void setName(string name) {
    msparserPINVOKE.ms_http_client_mime_item_setName(swigCPtr, name);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void setValue(string value) {
    msparserPINVOKE.ms_http_client_mime_item_setValue(swigCPtr, value);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Sets value, filename and content type in one native call, then rethrows any pending native
  /// exception.
  /// </summary>
  public void setValueWithFilename(string value, string filename, string contentType) {
    msparserPINVOKE.ms_http_client_mime_item_setValueWithFilename(swigCPtr, value, filename, contentType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

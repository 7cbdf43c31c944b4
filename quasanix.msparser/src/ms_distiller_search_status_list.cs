/*
 * Wraps a native list of search-status records that is also an ms_errors object. The list is
 * filled from XML given as text, a file or an input stream, each checked against a schema path,
 * then read by count and index. The wrapper keeps its own pointer while the base class gets the
 * upcast pointer, and both are cleared on disposal. The copy constructor and copyFrom duplicate
 * another list.
 */
namespace quasanix.msparser {

public class ms_distiller_search_status_list : ms_errors {
  private System.Runtime.InteropServices.HandleRef swigCPtr;

  /// <summary>
  /// The base receives the pointer converted to its ms_errors part; swigCPtr keeps the list pointer
  /// for the list's own native calls.
  /// </summary>
  internal ms_distiller_search_status_list(nint cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_distiller_search_status_list_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_distiller_search_status_list obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
  }

  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_distiller_search_status_list obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new System.ApplicationException("Cannot release ownership as memory is not owned");
      System.Runtime.InteropServices.HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
    }
  }

  /// <summary>
  /// Deletes through the list's own native delete and clears the ownership flag, which is inherited
  /// from ms_errors, before base.Dispose runs. It always passes on to the base, even when this
  /// handle is already zero.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != System.IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_search_status_list(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_distiller_search_status_list() : this(msparserPINVOKE.new_ms_distiller_search_status_list__SWIG_0(), true) {
  }

  /// <summary>
  /// A null src is passed as a zero handle; any exception recorded by the native copy is thrown
  /// after the wrapper exists.
  /// </summary>
  public ms_distiller_search_status_list(ms_distiller_search_status_list src) : this(msparserPINVOKE.new_ms_distiller_search_status_list__SWIG_1(ms_distiller_search_status_list.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_distiller_search_status_list right) {
    msparserPINVOKE.ms_distiller_search_status_list_copyFrom(swigCPtr, ms_distiller_search_status_list.getCPtr(right));
  }

  public static string getSearchStatusListStreamName() {
    string ret = msparserPINVOKE.ms_distiller_search_status_list_getSearchStatusListStreamName();
    return ret;
  }

  public int getNumSearches() {
    int ret = msparserPINVOKE.ms_distiller_search_status_list_getNumSearches(swigCPtr);
    return ret;
  }

  public ms_distiller_search_status getSearch(int index) {
    // Returned wrappers do not own their records, so disposing them leaves the list's contents in
    // place.
    ms_distiller_search_status ret = new ms_distiller_search_status(msparserPINVOKE.ms_distiller_search_status_list_getSearch(swigCPtr, index), false);
    return ret;
  }

  /// <summary>
  /// Returns the native success flag, or throws a recorded native exception instead; loadXmlFile
  /// and loadXmlStream work the same way with a filename or a stream.
  /// </summary>
  public bool loadXml(string xmlSchemaPath, string xmlText) {
    bool ret = msparserPINVOKE.ms_distiller_search_status_list_loadXml(swigCPtr, xmlSchemaPath, xmlText);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool loadXmlFile(string xmlSchemaPath, string xmlFilename) {
    bool ret = msparserPINVOKE.ms_distiller_search_status_list_loadXmlFile(swigCPtr, xmlSchemaPath, xmlFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public bool loadXmlStream(string xmlSchemaPath, ms_input_string_stream xmlStream) {
    bool ret = msparserPINVOKE.ms_distiller_search_status_list_loadXmlStream(swigCPtr, xmlSchemaPath, ms_input_string_stream.getCPtr(xmlStream));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

/*
 * Wraps a native taxonomy choice: a title plus two ordered lists of integer taxonomy ids, one to
 * include and one to exclude. Each list is read by count and index, emptied with its clear method
 * and grown one id at a time with its append method. Each of these calls goes straight to the
 * native object. It derives from ms_customproperty, and its Dispose deletes the native object only
 * when this wrapper owns it, then passes on to the base Dispose.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxonomychoice : ms_customproperty {
  private HandleRef swigCPtr;

  internal ms_taxonomychoice(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_taxonomychoice_SWIGUpcast(cPtr), cMemoryOwn) {
    // The derived pointer is kept here, while the base class is built from the upcast pointer to
    // the same object.
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_taxonomychoice obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_taxonomychoice obj) {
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
          msparserPINVOKE.delete_ms_taxonomychoice(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_taxonomychoice() : this(msparserPINVOKE.new_ms_taxonomychoice__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src in native code. A null src becomes a zero handle, and any native error is rethrown
  /// after the call.
  /// </summary>
  public ms_taxonomychoice(ms_taxonomychoice src) : this(msparserPINVOKE.new_ms_taxonomychoice__SWIG_1(ms_taxonomychoice.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_taxonomychoice_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_taxonomychoice src) {
    msparserPINVOKE.ms_taxonomychoice_copyFrom(swigCPtr, ms_taxonomychoice.getCPtr(src));
  }

  public string getTitle() {
    string ret = msparserPINVOKE.ms_taxonomychoice_getTitle(swigCPtr);
    return ret;
  }

  public void setTitle(string value) {
    msparserPINVOKE.ms_taxonomychoice_setTitle(swigCPtr, value);
  }

  public int getNumberOfIncludeTaxonomies() {
    int ret = msparserPINVOKE.ms_taxonomychoice_getNumberOfIncludeTaxonomies(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Pair n with getNumberOfIncludeTaxonomies to walk the include list. No range check happens on
  /// the managed side.
  /// </summary>
  public int getIncludeTaxonomy(int n) {
    int ret = msparserPINVOKE.ms_taxonomychoice_getIncludeTaxonomy(swigCPtr, n);
    return ret;
  }

  public void clearIncludeTaxonomies() {
    msparserPINVOKE.ms_taxonomychoice_clearIncludeTaxonomies(swigCPtr);
  }

  public void appendIncludeTaxonomy(int id) {
    msparserPINVOKE.ms_taxonomychoice_appendIncludeTaxonomy(swigCPtr, id);
  }

  public int getNumberOfExcludeTaxonomies() {
    int ret = msparserPINVOKE.ms_taxonomychoice_getNumberOfExcludeTaxonomies(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Works the same way for the exclude list, with its count taken from
  /// getNumberOfExcludeTaxonomies.
  /// </summary>
  public int getExcludeTaxonomy(int n) {
    int ret = msparserPINVOKE.ms_taxonomychoice_getExcludeTaxonomy(swigCPtr, n);
    return ret;
  }

  public void clearExcludeTaxonomies() {
    msparserPINVOKE.ms_taxonomychoice_clearExcludeTaxonomies(swigCPtr);
  }

  public void appendExcludeTaxonomy(int id) {
    msparserPINVOKE.ms_taxonomychoice_appendExcludeTaxonomy(swigCPtr, id);
  }

}

}

/*
 * Wraps a native taxonomy tree built from an ms_taxonomyrules object and answers ancestry
 * questions about taxonomy ids by forwarding each query with the stored pointer. Six constructors
 * each call a distinct native overload, dropping trailing arguments one at a time, so defaults for
 * omitted arguments are applied natively. Ownership and disposal follow the same
 * flag-and-zeroed-handle pattern as the other wrappers: the instance is locked, the native object
 * is deleted only when owned, and then the base disposes.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxonomytree : ms_errors {
  private HandleRef swigCPtr;

  internal ms_taxonomytree(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_taxonomytree_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_taxonomytree obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws when this wrapper does not own the native object. Otherwise it returns the pointer to
  /// the caller and disposes without deleting.
  /// </summary>
  internal static HandleRef swigRelease(ms_taxonomytree obj) {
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
          // Cleared before the delete, so a repeated Dispose cannot delete again.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_taxonomytree(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// taxonomyRules crosses as a pointer, and a null passes a zero pointer. None of the rule-based
  /// constructors checks for a pending native exception, unlike the copy constructor.
  /// </summary>
  public ms_taxonomytree(ms_taxonomyrules taxonomyRules, string taxonomyDirectory, bool useIndex, bool createList, string preparingDirectory, string oldDirectory) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_0(ms_taxonomyrules.getCPtr(taxonomyRules), taxonomyDirectory, useIndex, createList, preparingDirectory, oldDirectory), true) {
  }

  public ms_taxonomytree(ms_taxonomyrules taxonomyRules, string taxonomyDirectory, bool useIndex, bool createList, string preparingDirectory) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_1(ms_taxonomyrules.getCPtr(taxonomyRules), taxonomyDirectory, useIndex, createList, preparingDirectory), true) {
  }

  public ms_taxonomytree(ms_taxonomyrules taxonomyRules, string taxonomyDirectory, bool useIndex, bool createList) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_2(ms_taxonomyrules.getCPtr(taxonomyRules), taxonomyDirectory, useIndex, createList), true) {
  }

  public ms_taxonomytree(ms_taxonomyrules taxonomyRules, string taxonomyDirectory, bool useIndex) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_3(ms_taxonomyrules.getCPtr(taxonomyRules), taxonomyDirectory, useIndex), true) {
  }

  public ms_taxonomytree(ms_taxonomyrules taxonomyRules, string taxonomyDirectory) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_4(ms_taxonomyrules.getCPtr(taxonomyRules), taxonomyDirectory), true) {
  }

  public ms_taxonomytree(ms_taxonomyrules taxonomyRules) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_5(ms_taxonomyrules.getCPtr(taxonomyRules)), true) {
  }

  /// <summary>
  /// Any error recorded natively while copying src is rethrown before the object is returned.
  /// </summary>
  public ms_taxonomytree(ms_taxonomytree src) : this(msparserPINVOKE.new_ms_taxonomytree__SWIG_6(ms_taxonomytree.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void copyFrom(ms_taxonomytree right) {
    msparserPINVOKE.ms_taxonomytree_copyFrom(swigCPtr, ms_taxonomytree.getCPtr(right));
  }

  public bool usingIndex() {
    bool ret = msparserPINVOKE.ms_taxonomytree_usingIndex(swigCPtr);
    return ret;
  }

  public string getTaxonomyAndIndexFiles() {
    string ret = msparserPINVOKE.ms_taxonomytree_getTaxonomyAndIndexFiles(swigCPtr);
    return ret;
  }

  public bool isSpeciesDescendantOf(int parentID, int id) {
    bool ret = msparserPINVOKE.ms_taxonomytree_isSpeciesDescendantOf(swigCPtr, parentID, id);
    return ret;
  }

  public bool getParent(int id, out int OUTPUT, out int arg2) {
    // OUTPUT and arg2 are both written by the native call alongside the bool result, and nothing
    // on the managed side inspects them.
    bool ret = msparserPINVOKE.ms_taxonomytree_getParent(swigCPtr, id, out OUTPUT, out arg2);
    return ret;
  }

  public bool isIncludedIn(int id, ms_taxonomychoice choice) {
    // A null choice passes a zero pointer to the native query.
    bool ret = msparserPINVOKE.ms_taxonomytree_isIncludedIn(swigCPtr, id, ms_taxonomychoice.getCPtr(choice));
    return ret;
  }

}

}

/*
 * Wraps a native master-search object in a managed handle and lets a C# subclass override its five
 * virtual getters so that native callers reach the override. The public constructor creates and
 * owns the native object, then registers callbacks for whichever getters the runtime type
 * overrides; the internal constructor only wraps an existing pointer and registers nothing. Each
 * virtual getter picks one of two native entry points using the same reflection test that decided
 * the callbacks. Dispose, the finalizer and swigRelease share the handle and ownership flag, and
 * each leaves the handle zeroed so that later disposal does nothing.
 */
namespace quasanix.msparser {

public class ms_distiller_master_search : System.IDisposable {
  /// <summary>
  /// Native pointer paired with this wrapper; it becomes a zero handle once disposed or released.
  /// </summary>
  private System.Runtime.InteropServices.HandleRef swigCPtr;
  /// <summary>
  /// True only when this wrapper must delete the native object; wrappers built with false, like the
  /// subsearches getSubsearch returns, never free theirs.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_distiller_master_search(nint cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_distiller_master_search obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands the native object to a new owner: ownership is cleared before Dispose so the object is
  /// not deleted, Dispose zeroes the handle, and the old handle is returned. Throws when this
  /// wrapper does not own the memory; null yields a zero handle.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_distiller_master_search obj) {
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

  ~ms_distiller_master_search() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock and the zero-handle test make repeated calls do nothing; the native delete runs only
  /// while the wrapper owns the object.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != System.IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_master_search(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// SwigDirectorConnect must run after the chained constructor, because it needs swigCPtr already
  /// set.
  /// </summary>
  public ms_distiller_master_search() : this(msparserPINVOKE.new_ms_distiller_master_search(), true) {
    SwigDirectorConnect();
  }

  public bool extractXml(SWIGTYPE_p_msparser_internal__ms_XMLHelper helper, SWIGTYPE_p_msparser_internal__ms_XMLElement element) {
    bool ret = msparserPINVOKE.ms_distiller_master_search_extractXml(swigCPtr, SWIGTYPE_p_msparser_internal__ms_XMLHelper.getCPtr(helper), SWIGTYPE_p_msparser_internal__ms_XMLElement.getCPtr(element));
    // An exception recorded by the native call is thrown here in managed code instead of returning
    // its result.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual int getId() {
      // For a plain instance the test is false and the plain native getter runs; when a subclass
      // overrides getId() the SwigExplicit entry point is called instead.
      int ret = (SwigDerivedClassHasMethod("getId", swigMethodTypes0)) ? msparserPINVOKE.ms_distiller_master_search_getIdSwigExplicitms_distiller_master_search(swigCPtr) : msparserPINVOKE.ms_distiller_master_search_getId(swigCPtr);
      return ret;
  }

  public virtual string getCacheFilename() {
      string ret = (SwigDerivedClassHasMethod("getCacheFilename", swigMethodTypes1)) ? msparserPINVOKE.ms_distiller_master_search_getCacheFilenameSwigExplicitms_distiller_master_search(swigCPtr) : msparserPINVOKE.ms_distiller_master_search_getCacheFilename(swigCPtr);
      return ret;
  }

  public virtual int getNumSubsearches() {
      int ret = (SwigDerivedClassHasMethod("getNumSubsearches", swigMethodTypes2)) ? msparserPINVOKE.ms_distiller_master_search_getNumSubsearchesSwigExplicitms_distiller_master_search(swigCPtr) : msparserPINVOKE.ms_distiller_master_search_getNumSubsearches(swigCPtr);
      return ret;
  }

  public virtual ms_distiller_subsearch getSubsearch(int index) {
      // The returned wrapper does not own the native subsearch, so disposing it leaves that object
      // alive.
      ms_distiller_subsearch ret = new ms_distiller_subsearch((SwigDerivedClassHasMethod("getSubsearch", swigMethodTypes3)) ? msparserPINVOKE.ms_distiller_master_search_getSubsearchSwigExplicitms_distiller_master_search(swigCPtr, index) : msparserPINVOKE.ms_distiller_master_search_getSubsearch(swigCPtr, index), false);
      return ret;
  }

  public virtual string getCombinedPeptideSummaryCacheStreamName() {
      string ret = (SwigDerivedClassHasMethod("getCombinedPeptideSummaryCacheStreamName", swigMethodTypes4)) ? msparserPINVOKE.ms_distiller_master_search_getCombinedPeptideSummaryCacheStreamNameSwigExplicitms_distiller_master_search(swigCPtr) : msparserPINVOKE.ms_distiller_master_search_getCombinedPeptideSummaryCacheStreamName(swigCPtr);
      return ret;
  }

  public delegate int SwigDelegatems_distiller_master_search_0();
  public delegate string SwigDelegatems_distiller_master_search_1();
  public delegate int SwigDelegatems_distiller_master_search_2();
  /// <summary>
  /// Returns nint because native code receives a subsearch pointer, not a managed object.
  /// </summary>
  public delegate nint SwigDelegatems_distiller_master_search_3(int index);
  public delegate string SwigDelegatems_distiller_master_search_4();

  /// <summary>
  /// Held in fields so the delegates passed to native code stay reachable and are not collected
  /// while the native object can still call them.
  /// </summary>
  private SwigDelegatems_distiller_master_search_0 swigDelegate0;
  private SwigDelegatems_distiller_master_search_1 swigDelegate1;
  private SwigDelegatems_distiller_master_search_2 swigDelegate2;
  private SwigDelegatems_distiller_master_search_3 swigDelegate3;
  private SwigDelegatems_distiller_master_search_4 swigDelegate4;

  /// <summary>
  /// Only overridden getters get a delegate; the others stay null when passed to director_connect.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("getId", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_distiller_master_search_0(SwigDirectorMethodgetId);
    if (SwigDerivedClassHasMethod("getCacheFilename", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_distiller_master_search_1(SwigDirectorMethodgetCacheFilename);
    if (SwigDerivedClassHasMethod("getNumSubsearches", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_distiller_master_search_2(SwigDirectorMethodgetNumSubsearches);
    if (SwigDerivedClassHasMethod("getSubsearch", swigMethodTypes3))
      swigDelegate3 = new SwigDelegatems_distiller_master_search_3(SwigDirectorMethodgetSubsearch);
    if (SwigDerivedClassHasMethod("getCombinedPeptideSummaryCacheStreamName", swigMethodTypes4))
      swigDelegate4 = new SwigDelegatems_distiller_master_search_4(SwigDirectorMethodgetCombinedPeptideSummaryCacheStreamName);
    msparserPINVOKE.ms_distiller_master_search_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2, swigDelegate3, swigDelegate4);
  }

  /// <summary>
  /// True only when the runtime type has a virtual method with this name and exactly these
  /// parameter types, declared in a subclass and overriding an earlier definition. Example: a
  /// subclass overriding getSubsearch(int) has that method's DeclaringType set to the subclass
  /// while GetBaseDefinition points to ms_distiller_master_search, so the test passes; on the base
  /// class itself IsSubclassOf is false. The scan runs by reflection on every call.
  /// </summary>
  private bool SwigDerivedClassHasMethod(string methodName, System.Type[] methodTypes) {
    System.Reflection.MethodInfo[] methodInfos = GetType().GetMethods(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
    foreach (System.Reflection.MethodInfo methodInfo in methodInfos) {
      if (methodInfo.DeclaringType == null)
        continue;
      if (methodInfo.Name != methodName)
        continue;
      System.Reflection.ParameterInfo[] parameterInfos = methodInfo.GetParameters();
      if (parameterInfos.Length != methodTypes.Length)
        continue;
      bool parametersMatch = true;
      for (int i = 0; i < parameterInfos.Length; i++) {
        if (parameterInfos[i].ParameterType != methodTypes[i]) {
          parametersMatch = false;
          break;
        }
      }
      if (!parametersMatch)
        continue;
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_distiller_master_search)) && methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType)
        return true;
    }
    return false;
  }

  private int SwigDirectorMethodgetId() {
    return getId();
  }

  private string SwigDirectorMethodgetCacheFilename() {
    return getCacheFilename();
  }

  private int SwigDirectorMethodgetNumSubsearches() {
    return getNumSubsearches();
  }

  private nint SwigDirectorMethodgetSubsearch(int index) {
    // Unwraps the override's result to its raw pointer; a null result reaches native code as zero
    // through getCPtr.
    return ms_distiller_subsearch.getCPtr(getSubsearch(index)).Handle;
  }

  private string SwigDirectorMethodgetCombinedPeptideSummaryCacheStreamName() {
    return getCombinedPeptideSummaryCacheStreamName();
  }

  private static System.Type[] swigMethodTypes0 = new System.Type[] {  };
  private static System.Type[] swigMethodTypes1 = new System.Type[] {  };
  private static System.Type[] swigMethodTypes2 = new System.Type[] {  };
  /// <summary>
  /// Parameter signature of getSubsearch; the other arrays are empty because those getters take no
  /// arguments.
  /// </summary>
  private static System.Type[] swigMethodTypes3 = new System.Type[] { typeof(int) };
  private static System.Type[] swigMethodTypes4 = new System.Type[] {  };
}

}

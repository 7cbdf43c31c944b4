/*
 * Wraps a native subsearch and lets a C# subclass override getTaskId, getTitle and getResultsFile
 * so that native callers reach the override. The public constructor creates and owns the native
 * object, then registers a callback for each getter the runtime type overrides. Wrappers that
 * ms_distiller_master_search.getSubsearch returns use the internal constructor, own nothing and
 * register no callbacks. Each getter chooses between two native entry points with the same
 * reflection test.
 */
namespace quasanix.msparser {

public class ms_distiller_subsearch : System.IDisposable {
  private System.Runtime.InteropServices.HandleRef swigCPtr;
  /// <summary>
  /// Read by Dispose to decide whether to delete; it is false for wrappers that only borrow a
  /// native subsearch.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_distiller_subsearch(nint cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
  }

  internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_distiller_subsearch obj) {
    return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Passes ownership on: it throws when the wrapper does not own the object, clears the flag so
  /// Dispose only zeroes the handle, and returns the old handle. Null yields a zero handle.
  /// </summary>
  internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_distiller_subsearch obj) {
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

  ~ms_distiller_subsearch() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The zero-handle test under the lock makes repeated calls do nothing, and the delete runs only
  /// while owned.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != System.IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_subsearch(swigCPtr);
        }
        swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
      }
    }
  }

  public ms_distiller_subsearch() : this(msparserPINVOKE.new_ms_distiller_subsearch(), true) {
    // Needs swigCPtr set by the chained constructor before it can register callbacks.
    SwigDirectorConnect();
  }

  public bool extractXml(SWIGTYPE_p_msparser_internal__ms_XMLHelper helper, SWIGTYPE_p_msparser_internal__ms_XMLElement element) {
    bool ret = msparserPINVOKE.ms_distiller_subsearch_extractXml(swigCPtr, SWIGTYPE_p_msparser_internal__ms_XMLHelper.getCPtr(helper), SWIGTYPE_p_msparser_internal__ms_XMLElement.getCPtr(element));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual string getTaskId() {
      // Without an override the plain native getter runs; with a subclass override of getTaskId()
      // the SwigExplicit entry point is used. getTitle and getResultsFile choose the same way.
      string ret = (SwigDerivedClassHasMethod("getTaskId", swigMethodTypes0)) ? msparserPINVOKE.ms_distiller_subsearch_getTaskIdSwigExplicitms_distiller_subsearch(swigCPtr) : msparserPINVOKE.ms_distiller_subsearch_getTaskId(swigCPtr);
      return ret;
  }

  public virtual string getTitle() {
      string ret = (SwigDerivedClassHasMethod("getTitle", swigMethodTypes1)) ? msparserPINVOKE.ms_distiller_subsearch_getTitleSwigExplicitms_distiller_subsearch(swigCPtr) : msparserPINVOKE.ms_distiller_subsearch_getTitle(swigCPtr);
      return ret;
  }

  public virtual string getResultsFile() {
      string ret = (SwigDerivedClassHasMethod("getResultsFile", swigMethodTypes2)) ? msparserPINVOKE.ms_distiller_subsearch_getResultsFileSwigExplicitms_distiller_subsearch(swigCPtr) : msparserPINVOKE.ms_distiller_subsearch_getResultsFile(swigCPtr);
      return ret;
  }

  public delegate string SwigDelegatems_distiller_subsearch_0();
  public delegate string SwigDelegatems_distiller_subsearch_1();
  public delegate string SwigDelegatems_distiller_subsearch_2();

  /// <summary>
  /// The fields keep the delegates handed to native code reachable, so the garbage collector does
  /// not reclaim them while the native object may still call them.
  /// </summary>
  private SwigDelegatems_distiller_subsearch_0 swigDelegate0;
  private SwigDelegatems_distiller_subsearch_1 swigDelegate1;
  private SwigDelegatems_distiller_subsearch_2 swigDelegate2;

  /// <summary>
  /// Delegates are created only for overridden getters; the others are passed as null to
  /// director_connect.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("getTaskId", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_distiller_subsearch_0(SwigDirectorMethodgetTaskId);
    if (SwigDerivedClassHasMethod("getTitle", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_distiller_subsearch_1(SwigDirectorMethodgetTitle);
    if (SwigDerivedClassHasMethod("getResultsFile", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_distiller_subsearch_2(SwigDirectorMethodgetResultsFile);
    msparserPINVOKE.ms_distiller_subsearch_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2);
  }

  /// <summary>
  /// Matches a method on the runtime type by name and exact parameter types, then requires it to be
  /// virtual, declared in a subclass of ms_distiller_subsearch and overriding an earlier
  /// definition. Example: a subclass overriding getTitle() passes, since its DeclaringType differs
  /// from the base definition's; a non-virtual getTitle() hidden with new fails IsVirtual. The scan
  /// runs by reflection on every getter call.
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
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_distiller_subsearch)) && methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType)
        return true;
    }
    return false;
  }

  /// <summary>
  /// Invoked from native code through swigDelegate0; virtual dispatch lands in the subclass
  /// override.
  /// </summary>
  private string SwigDirectorMethodgetTaskId() {
    return getTaskId();
  }

  private string SwigDirectorMethodgetTitle() {
    return getTitle();
  }

  private string SwigDirectorMethodgetResultsFile() {
    return getResultsFile();
  }

  /// <summary>
  /// Empty because all three getters take no parameters.
  /// </summary>
  private static System.Type[] swigMethodTypes0 = new System.Type[] {  };
  private static System.Type[] swigMethodTypes1 = new System.Type[] {  };
  private static System.Type[] swigMethodTypes2 = new System.Type[] {  };
}

}

/*
 * Wraps a native distiller sub-project object behind a HandleRef and lets C# subclasses override
 * its getters so that native code calls back into them. The public constructor creates an owned
 * native object, then registers one delegate for each getter that the runtime type overrides. Each
 * public getter uses the same override test to choose between two native entry points. Dispose and
 * swigRelease both depend on the swigCMemOwn flag, which decides whether the native object is
 * deleted here or left to another owner.
 */
namespace quasanix.msparser {

 using System;
 using System.Runtime.InteropServices;

public class ms_distiller_sub_project : IDisposable {
  /// <summary>
  /// Native pointer wrapped together with this object, so the wrapper stays alive for the length of
  /// each native call; it is set to a zero handle once disposed, which makes later Dispose calls do
  /// nothing.
  /// </summary>
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;
  /// <summary>
  /// The delegates are kept in fields because native code holds only function pointers to them;
  /// without these references the garbage collector could collect a delegate that native code still
  /// calls. A field stays null when its getter is not overridden.
  /// </summary>
  private SwigDelegatems_distiller_sub_project_0 swigDelegate0;
  private SwigDelegatems_distiller_sub_project_1 swigDelegate1;
  private SwigDelegatems_distiller_sub_project_2 swigDelegate2;
  private SwigDelegatems_distiller_sub_project_3 swigDelegate3;
  private SwigDelegatems_distiller_sub_project_4 swigDelegate4;
  private SwigDelegatems_distiller_sub_project_5 swigDelegate5;
  private SwigDelegatems_distiller_sub_project_6 swigDelegate6;
  private SwigDelegatems_distiller_sub_project_7 swigDelegate7;
  private SwigDelegatems_distiller_sub_project_8 swigDelegate8;
  /// <summary>
  /// Wraps an existing native pointer without connecting callbacks; pass cMemoryOwn false when
  /// another object owns the native memory, so Dispose will not delete it.
  /// </summary>
  internal ms_distiller_sub_project(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }
  internal static HandleRef getCPtr(ms_distiller_sub_project obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }
  /// <summary>
  /// Hands the native pointer to a new owner: the flag is cleared before Dispose so the native
  /// object survives while this wrapper is emptied, and the old handle is returned. It throws if
  /// this wrapper never owned the memory, and a null argument yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_distiller_sub_project obj) {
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
  /// Finalizer path for wrappers that were never disposed explicitly; owned native memory is freed
  /// the same way.
  /// </summary>
  ~ms_distiller_sub_project() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock keeps concurrent calls from deleting the native object twice; ownership is cleared
  /// before deletion and the handle is zeroed, so a second call finds IntPtr.Zero and does nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_sub_project(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public static string getResultsListStreamName() {
    string ret = msparserPINVOKE.ms_distiller_sub_project_getResultsListStreamName();
    return ret;
  }

  /// <summary>
  /// Creates an owned native object and only then connects the callbacks, because
  /// SwigDirectorConnect passes swigCPtr, which is set by the chained constructor.
  /// </summary>
  public ms_distiller_sub_project() : this(msparserPINVOKE.new_ms_distiller_sub_project(), true) {
    SwigDirectorConnect();
  }

  public bool extractXml(SWIGTYPE_p_msparser_internal__ms_XMLHelper helper, SWIGTYPE_p_msparser_internal__ms_XMLElement element) {
    bool ret = msparserPINVOKE.ms_distiller_sub_project_extractXml(swigCPtr, SWIGTYPE_p_msparser_internal__ms_XMLHelper.getCPtr(helper), SWIGTYPE_p_msparser_internal__ms_XMLElement.getCPtr(element));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual int getId() {
    // When the runtime type overrides getId, the SwigExplicit entry point is used. A base.getId()
    // call from the override then reaches the native implementation instead of the registered
    // callback, which would call the override again and recurse. The getters below follow the same
    // pattern.
    int ret = (SwigDerivedClassHasMethod("getId", swigMethodTypes0)) ? msparserPINVOKE.ms_distiller_sub_project_getIdSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getId(swigCPtr);
    return ret;
  }

  public virtual string getType() {
    string ret = (SwigDerivedClassHasMethod("getType", swigMethodTypes1)) ? msparserPINVOKE.ms_distiller_sub_project_getTypeSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getType(swigCPtr);
    return ret;
  }

  public virtual string getName() {
    string ret = (SwigDerivedClassHasMethod("getName", swigMethodTypes2)) ? msparserPINVOKE.ms_distiller_sub_project_getNameSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getName(swigCPtr);
    return ret;
  }

  public virtual int getRawSampleNumber() {
    int ret = (SwigDerivedClassHasMethod("getRawSampleNumber", swigMethodTypes3)) ? msparserPINVOKE.ms_distiller_sub_project_getRawSampleNumberSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getRawSampleNumber(swigCPtr);
    return ret;
  }

  public virtual int getRawFormat() {
    int ret = (SwigDerivedClassHasMethod("getRawFormat", swigMethodTypes4)) ? msparserPINVOKE.ms_distiller_sub_project_getRawFormatSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getRawFormat(swigCPtr);
    return ret;
  }

  public virtual string getRawAbsolutePath() {
    string ret = (SwigDerivedClassHasMethod("getRawAbsolutePath", swigMethodTypes5)) ? msparserPINVOKE.ms_distiller_sub_project_getRawAbsolutePathSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getRawAbsolutePath(swigCPtr);
    return ret;
  }

  public virtual string getRawRelativePath() {
    string ret = (SwigDerivedClassHasMethod("getRawRelativePath", swigMethodTypes6)) ? msparserPINVOKE.ms_distiller_sub_project_getRawRelativePathSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getRawRelativePath(swigCPtr);
    return ret;
  }

  public virtual string getProjectRelativePath() {
    string ret = (SwigDerivedClassHasMethod("getProjectRelativePath", swigMethodTypes7)) ? msparserPINVOKE.ms_distiller_sub_project_getProjectRelativePathSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getProjectRelativePath(swigCPtr);
    return ret;
  }

  public virtual bool getHavePeakList() {
    bool ret = (SwigDerivedClassHasMethod("getHavePeakList", swigMethodTypes8)) ? msparserPINVOKE.ms_distiller_sub_project_getHavePeakListSwigExplicitms_distiller_sub_project(swigCPtr) : msparserPINVOKE.ms_distiller_sub_project_getHavePeakList(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Creates delegates only for overridden getters; the remaining slots are passed to native code
  /// as null.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("getId", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_distiller_sub_project_0(SwigDirectorMethodgetId);
    if (SwigDerivedClassHasMethod("getType", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_distiller_sub_project_1(SwigDirectorMethodgetType);
    if (SwigDerivedClassHasMethod("getName", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_distiller_sub_project_2(SwigDirectorMethodgetName);
    if (SwigDerivedClassHasMethod("getRawSampleNumber", swigMethodTypes3))
      swigDelegate3 = new SwigDelegatems_distiller_sub_project_3(SwigDirectorMethodgetRawSampleNumber);
    if (SwigDerivedClassHasMethod("getRawFormat", swigMethodTypes4))
      swigDelegate4 = new SwigDelegatems_distiller_sub_project_4(SwigDirectorMethodgetRawFormat);
    if (SwigDerivedClassHasMethod("getRawAbsolutePath", swigMethodTypes5))
      swigDelegate5 = new SwigDelegatems_distiller_sub_project_5(SwigDirectorMethodgetRawAbsolutePath);
    if (SwigDerivedClassHasMethod("getRawRelativePath", swigMethodTypes6))
      swigDelegate6 = new SwigDelegatems_distiller_sub_project_6(SwigDirectorMethodgetRawRelativePath);
    if (SwigDerivedClassHasMethod("getProjectRelativePath", swigMethodTypes7))
      swigDelegate7 = new SwigDelegatems_distiller_sub_project_7(SwigDirectorMethodgetProjectRelativePath);
    if (SwigDerivedClassHasMethod("getHavePeakList", swigMethodTypes8))
      swigDelegate8 = new SwigDelegatems_distiller_sub_project_8(SwigDirectorMethodgetHavePeakList);
    msparserPINVOKE.ms_distiller_sub_project_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2, swigDelegate3, swigDelegate4, swigDelegate5, swigDelegate6, swigDelegate7, swigDelegate8);
  }

  /// <summary>
  /// Scans the runtime type's public and non-public instance methods for one with this name and
  /// exactly these parameter types. It then reports whether that method is an override declared in
  /// a subclass.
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
      // Example: for class Sub : ms_distiller_sub_project overriding getName, DeclaringType is Sub
      // and the base definition is declared on ms_distiller_sub_project, so this returns true. On
      // a plain ms_distiller_sub_project, IsSubclassOf is false. A method that hides with new
      // instead of overriding is its own base definition. Both of those cases return false.
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_distiller_sub_project)) && (methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType))
        return true;
    }
    return false;
  }

  /// <summary>
  /// Targets of the callback delegates; each one calls the virtual getter, so native code reaches
  /// the C# override.
  /// </summary>
  private int SwigDirectorMethodgetId() {
    return getId();
  }

  private string SwigDirectorMethodgetType() {
    return getType();
  }

  private string SwigDirectorMethodgetName() {
    return getName();
  }

  private int SwigDirectorMethodgetRawSampleNumber() {
    return getRawSampleNumber();
  }

  private int SwigDirectorMethodgetRawFormat() {
    return getRawFormat();
  }

  private string SwigDirectorMethodgetRawAbsolutePath() {
    return getRawAbsolutePath();
  }

  private string SwigDirectorMethodgetRawRelativePath() {
    return getRawRelativePath();
  }

  private string SwigDirectorMethodgetProjectRelativePath() {
    return getProjectRelativePath();
  }

  private bool SwigDirectorMethodgetHavePeakList() {
    return getHavePeakList();
  }
  /// <summary>
  /// Every getter takes no parameters, so each signature used in the override test is empty.
  /// </summary>
  private static Type[] swigMethodTypes0 = new Type[]{};
  private static Type[] swigMethodTypes1 = new Type[]{};
  private static Type[] swigMethodTypes2 = new Type[]{};
  private static Type[] swigMethodTypes3 = new Type[]{};
  private static Type[] swigMethodTypes4 = new Type[]{};
  private static Type[] swigMethodTypes5 = new Type[]{};
  private static Type[] swigMethodTypes6 = new Type[]{};
  private static Type[] swigMethodTypes7 = new Type[]{};
  private static Type[] swigMethodTypes8 = new Type[]{};
  /// <summary>
  /// Delegate shapes matching each getter's return type, in the same order as swigDelegate0 to
  /// swigDelegate8 and swigMethodTypes0 to swigMethodTypes8.
  /// </summary>
  public delegate int SwigDelegatems_distiller_sub_project_0();
  public delegate string SwigDelegatems_distiller_sub_project_1();
  public delegate string SwigDelegatems_distiller_sub_project_2();
  public delegate int SwigDelegatems_distiller_sub_project_3();
  public delegate int SwigDelegatems_distiller_sub_project_4();
  public delegate string SwigDelegatems_distiller_sub_project_5();
  public delegate string SwigDelegatems_distiller_sub_project_6();
  public delegate string SwigDelegatems_distiller_sub_project_7();
  public delegate bool SwigDelegatems_distiller_sub_project_8();

}
}

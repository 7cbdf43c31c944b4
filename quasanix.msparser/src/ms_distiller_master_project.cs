/*
 * Wraps a native distiller master project that exposes subprojects, searches and XML loading, and
 * lets a .NET subclass override those virtual methods so native code calls back into .NET.
 * Construction creates and owns the native object. SwigDirectorConnect then uses reflection to
 * find overrides and hands native code one delegate per overridden method. Each public virtual
 * method repeats the reflection test to choose its native entry point, and subprojects and
 * searches come back as non-owning wrappers. Disposal deletes the native object through this class
 * first, then calls ms_errors to do its part.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {
public class ms_distiller_master_project : ms_errors {
  /// <summary>
  /// Pointer typed for this class. The base ms_errors receives its own pointer, obtained through
  /// the upcast in the constructor.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The same native pointer reaches the base after conversion by
  /// ms_distiller_master_project_SWIGUpcast, so calls made through ms_errors see it typed as that
  /// class.
  /// </summary>
  internal ms_distiller_master_project(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_distiller_master_project_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_distiller_master_project obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Ownership hand-off: clear swigCMemOwn (inherited from ms_errors), dispose the wrapper, return
  /// the pointer. Throws if the wrapper does not own the object.
  /// </summary>
  internal static HandleRef swigRelease(ms_distiller_master_project obj) {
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
  /// Deletes through this class's native destructor, then calls base.Dispose with swigCMemOwn
  /// already false, all inside one lock.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_master_project(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Signatures that native code invokes. Object arguments and results travel as IntPtr and are
  /// converted by the SwigDirectorMethod helpers.
  /// </summary>
  public delegate int SwigDelegatems_distiller_master_project_0();
  public delegate IntPtr SwigDelegatems_distiller_master_project_1(int index);
  public delegate int SwigDelegatems_distiller_master_project_2();
  public delegate IntPtr SwigDelegatems_distiller_master_project_3(int index);
  public delegate bool SwigDelegatems_distiller_master_project_4(string xmlSchemaPath, string xmlText);
  public delegate bool SwigDelegatems_distiller_master_project_5(string xmlSchemaPath, string xmlFilename);
  public delegate bool SwigDelegatems_distiller_master_project_6(string xmlSchemaPath, IntPtr xmlStream);

  /// <summary>
  /// Kept in fields so each delegate stays reachable for as long as native code may call it. A
  /// field stays null when the matching method is not overridden.
  /// </summary>
  private SwigDelegatems_distiller_master_project_0 swigDelegate0;
  private SwigDelegatems_distiller_master_project_1 swigDelegate1;
  private SwigDelegatems_distiller_master_project_2 swigDelegate2;
  private SwigDelegatems_distiller_master_project_3 swigDelegate3;
  private SwigDelegatems_distiller_master_project_4 swigDelegate4;
  private SwigDelegatems_distiller_master_project_5 swigDelegate5;
  private SwigDelegatems_distiller_master_project_6 swigDelegate6;

  /// <summary>
  /// Parameter lists used to match overrides by exact type. swigMethodTypes6 names
  /// ms_input_string_stream from the public signature, while delegate 6 itself receives an IntPtr.
  /// </summary>
  private static Type[] swigMethodTypes0 = new Type[] {  };
  private static Type[] swigMethodTypes1 = new Type[] { typeof(int) };
  private static Type[] swigMethodTypes2 = new Type[] {  };
  private static Type[] swigMethodTypes3 = new Type[] { typeof(int) };
  private static Type[] swigMethodTypes4 = new Type[] { typeof(string), typeof(string) };
  private static Type[] swigMethodTypes5 = new Type[] { typeof(string), typeof(string) };
  private static Type[] swigMethodTypes6 = new Type[] { typeof(string), typeof(ms_input_string_stream) };

  /// <summary>
  /// GetType() already reports the subclass here, so overrides are found and connected even though
  /// the subclass constructor has not run yet.
  /// </summary>
  public ms_distiller_master_project() : this(msparserPINVOKE.new_ms_distiller_master_project__SWIG_0(), true) {
    SwigDirectorConnect();
  }

  /// <summary>
  /// Order: create the native copy, rethrow any pending error, then connect callbacks for this
  /// instance's runtime type.
  /// </summary>
  public ms_distiller_master_project(ms_distiller_master_project src) : this(msparserPINVOKE.new_ms_distiller_master_project__SWIG_1(ms_distiller_master_project.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    SwigDirectorConnect();
  }

  /// <summary>
  /// A null right reaches native code as a zero handle.
  /// </summary>
  public void copyFrom(ms_distiller_master_project right) {
    msparserPINVOKE.ms_distiller_master_project_copyFrom(swigCPtr, ms_distiller_master_project.getCPtr(right));
  }

  /// <summary>
  /// Static, so it needs neither an instance nor a native pointer.
  /// </summary>
  public static string getMasterProjectStreamName() {
    string ret = msparserPINVOKE.ms_distiller_master_project_getMasterProjectStreamName();
    return ret;
  }

  public virtual int getNumSubprojects() {
    // When an override exists, the SwigExplicit entry runs the native implementation directly, so
    // a base call from the override does not loop back through the connected delegate. Otherwise
    // the ordinary entry is used. The reflection scan runs on every call.
    int ret = (SwigDerivedClassHasMethod("getNumSubprojects", swigMethodTypes0)) ? msparserPINVOKE.ms_distiller_master_project_getNumSubprojectsSwigExplicitms_distiller_master_project(swigCPtr) : msparserPINVOKE.ms_distiller_master_project_getNumSubprojects(swigCPtr);
    return ret;
  }

  public virtual ms_distiller_sub_project getSubproject(int index) {
    // Wrapped with cMemoryOwn false, so disposing the returned wrapper does not delete the
    // subproject. The index is not range-checked on this side.
    ms_distiller_sub_project ret = new ms_distiller_sub_project((SwigDerivedClassHasMethod("getSubproject", swigMethodTypes1)) ? msparserPINVOKE.ms_distiller_master_project_getSubprojectSwigExplicitms_distiller_master_project(swigCPtr, index) : msparserPINVOKE.ms_distiller_master_project_getSubproject(swigCPtr, index), false);
    return ret;
  }

  public virtual int getNumSearches() {
    int ret = (SwigDerivedClassHasMethod("getNumSearches", swigMethodTypes2)) ? msparserPINVOKE.ms_distiller_master_project_getNumSearchesSwigExplicitms_distiller_master_project(swigCPtr) : msparserPINVOKE.ms_distiller_master_project_getNumSearches(swigCPtr);
    return ret;
  }

  public virtual ms_distiller_master_search getSearch(int index) {
    // Non-owning wrapper, as for getSubproject; the index is passed through unchecked.
    ms_distiller_master_search ret = new ms_distiller_master_search((SwigDerivedClassHasMethod("getSearch", swigMethodTypes3)) ? msparserPINVOKE.ms_distiller_master_project_getSearchSwigExplicitms_distiller_master_project(swigCPtr, index) : msparserPINVOKE.ms_distiller_master_project_getSearch(swigCPtr, index), false);
    return ret;
  }

  public virtual bool loadXml(string xmlSchemaPath, string xmlText) {
    // Returns the native success flag, but a pending native error is rethrown as an exception
    // first.
    bool ret = (SwigDerivedClassHasMethod("loadXml", swigMethodTypes4)) ? msparserPINVOKE.ms_distiller_master_project_loadXmlSwigExplicitms_distiller_master_project(swigCPtr, xmlSchemaPath, xmlText) : msparserPINVOKE.ms_distiller_master_project_loadXml(swigCPtr, xmlSchemaPath, xmlText);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual bool loadXmlFile(string xmlSchemaPath, string xmlFilename) {
    bool ret = (SwigDerivedClassHasMethod("loadXmlFile", swigMethodTypes5)) ? msparserPINVOKE.ms_distiller_master_project_loadXmlFileSwigExplicitms_distiller_master_project(swigCPtr, xmlSchemaPath, xmlFilename) : msparserPINVOKE.ms_distiller_master_project_loadXmlFile(swigCPtr, xmlSchemaPath, xmlFilename);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual bool loadXmlStream(string xmlSchemaPath, ms_input_string_stream xmlStream) {
    // The stream is passed as its raw handle; a null stream becomes a zero handle.
    bool ret = (SwigDerivedClassHasMethod("loadXmlStream", swigMethodTypes6)) ? msparserPINVOKE.ms_distiller_master_project_loadXmlStreamSwigExplicitms_distiller_master_project(swigCPtr, xmlSchemaPath, ms_input_string_stream.getCPtr(xmlStream)) : msparserPINVOKE.ms_distiller_master_project_loadXmlStream(swigCPtr, xmlSchemaPath, ms_input_string_stream.getCPtr(xmlStream));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Only methods that a subclass overrides get a delegate. The remaining arguments to
  /// director_connect are null.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("getNumSubprojects", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_distiller_master_project_0(SwigDirectorMethodgetNumSubprojects);
    if (SwigDerivedClassHasMethod("getSubproject", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_distiller_master_project_1(SwigDirectorMethodgetSubproject);
    if (SwigDerivedClassHasMethod("getNumSearches", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_distiller_master_project_2(SwigDirectorMethodgetNumSearches);
    if (SwigDerivedClassHasMethod("getSearch", swigMethodTypes3))
      swigDelegate3 = new SwigDelegatems_distiller_master_project_3(SwigDirectorMethodgetSearch);
    if (SwigDerivedClassHasMethod("loadXml", swigMethodTypes4))
      swigDelegate4 = new SwigDelegatems_distiller_master_project_4(SwigDirectorMethodloadXml);
    if (SwigDerivedClassHasMethod("loadXmlFile", swigMethodTypes5))
      swigDelegate5 = new SwigDelegatems_distiller_master_project_5(SwigDirectorMethodloadXmlFile);
    if (SwigDerivedClassHasMethod("loadXmlStream", swigMethodTypes6))
      swigDelegate6 = new SwigDelegatems_distiller_master_project_6(SwigDirectorMethodloadXmlStream);
    msparserPINVOKE.ms_distiller_master_project_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2, swigDelegate3, swigDelegate4, swigDelegate5, swigDelegate6);
  }

  /// <summary>
  /// Scans every public and non-public instance method of the runtime type for a match. A match has
  /// this name and exactly these parameter types, is virtual, is declared in a subclass, and
  /// differs from its base definition's declaring type. Example: for a plain
  /// ms_distiller_master_project, every candidate is declared by the class itself, IsSubclassOf
  /// fails, and the result is false. A subclass that overrides getNumSearches() gets true for that
  /// name only.
  /// </summary>
  private bool SwigDerivedClassHasMethod(string methodName, Type[] methodTypes) {
    System.Reflection.MethodInfo[] methods = GetType().GetMethods(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
    foreach (System.Reflection.MethodInfo method in methods) {
      if (method.DeclaringType == null)
        continue;
      if (method.Name != methodName)
        continue;
      System.Reflection.ParameterInfo[] parameters = method.GetParameters();
      if (parameters.Length != methodTypes.Length)
        continue;
      bool sameParameters = true;
      for (int i = 0; i < parameters.Length; i++) {
        if (parameters[i].ParameterType != methodTypes[i]) {
          sameParameters = false;
          break;
        }
      }
      if (!sameParameters)
        continue;
      // A method declared with new virtual is its own base definition, so this test rejects it.
      if (method.IsVirtual && method.DeclaringType.IsSubclassOf(typeof(ms_distiller_master_project)) && method.DeclaringType != method.GetBaseDefinition().DeclaringType)
        return true;
    }
    return false;
  }

  /// <summary>
  /// Callback targets call the public virtual methods, and those dispatch to the subclass override.
  /// </summary>
  private int SwigDirectorMethodgetNumSubprojects() {
    return getNumSubprojects();
  }

  private IntPtr SwigDirectorMethodgetSubproject(int index) {
    // Returns the raw pointer held by the override's result; a null result becomes IntPtr.Zero.
    return ms_distiller_sub_project.getCPtr(getSubproject(index)).Handle;
  }

  private int SwigDirectorMethodgetNumSearches() {
    return getNumSearches();
  }

  private IntPtr SwigDirectorMethodgetSearch(int index) {
    return ms_distiller_master_search.getCPtr(getSearch(index)).Handle;
  }

  private bool SwigDirectorMethodloadXml(string xmlSchemaPath, string xmlText) {
    return loadXml(xmlSchemaPath, xmlText);
  }

  private bool SwigDirectorMethodloadXmlFile(string xmlSchemaPath, string xmlFilename) {
    return loadXmlFile(xmlSchemaPath, xmlFilename);
  }

  private bool SwigDirectorMethodloadXmlStream(string xmlSchemaPath, IntPtr xmlStream) {
    // A zero pointer becomes null. Any other pointer becomes a non-owning wrapper, so disposing it
    // inside the override leaves the native stream alive.
    return loadXmlStream(xmlSchemaPath, (xmlStream == IntPtr.Zero) ? null : new ms_input_string_stream(xmlStream, false));
  }

}

}

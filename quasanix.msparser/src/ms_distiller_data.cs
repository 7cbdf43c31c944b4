/*
 * Wraps a native distiller data object so .NET code can read its searches, quantitation entries
 * and related files, load or save it as XML, and add quantitation entries, while letting a C#
 * subclass override its virtual methods. Each call passes a handle to msparserPINVOKE. Child
 * objects come back as wrappers that do not own their native memory, except the result of
 * get_ms_mascotresults_params. Constructors that create a native object end with
 * SwigDirectorConnect, which uses reflection to find overrides and registers delegates so native
 * calls reach them. Native errors become .NET exceptions only where a method checks
 * SWIGPendingException after the call.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {
public class ms_distiller_data : ms_errors {
  /// <summary>
  /// Handle to this class's own native pointer. The base class is given an upcast pointer instead,
  /// so the two values may differ. It is set to zero once disposed.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base class receives the pointer converted to its type along with the ownership flag. The
  /// unconverted pointer is kept for calls made through this class.
  /// </summary>
  internal ms_distiller_data(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_distiller_data_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Lets other wrappers pass this object to native calls. A null object becomes a zero handle
  /// instead of raising a NullReferenceException.
  /// </summary>
  internal static HandleRef getCPtr(ms_distiller_data obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The ownership flag is cleared before
  /// Dispose, so Dispose only drops the handle and does not delete the object. The returned pointer
  /// then belongs to the caller. Throws if this wrapper never owned the memory, and returns a zero
  /// handle for null.
  /// </summary>
  internal static HandleRef swigRelease(ms_distiller_data obj) {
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
  /// Runs under a lock. The native object is deleted only when this wrapper owns it, and the
  /// ownership flag is cleared first. Zeroing the handle makes a second call skip the delete.
  /// base.Dispose runs every time so the base class releases its own state.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_distiller_data(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public static long getDistillerResfileTimestamp() {
    long ret = msparserPINVOKE.ms_distiller_data_getDistillerResfileTimestamp();
    return ret;
  }

  /// <summary>
  /// The vector is wrapped with ownership, so disposing the returned VectorString deletes the
  /// native vector.
  /// </summary>
  public static VectorString getRequiredSchemaFileNames() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_distiller_data_getRequiredSchemaFileNames(), true);
    return ret;
  }

  public static string getDistillerProjectStreamName() {
    string ret = msparserPINVOKE.ms_distiller_data_getDistillerProjectStreamName();
    return ret;
  }

  /// <summary>
  /// Creates a native object owned by this wrapper. SwigDirectorConnect must run after the
  /// this(...) call has set swigCPtr, because it passes that handle to the native side.
  /// </summary>
  public ms_distiller_data() : this(msparserPINVOKE.new_ms_distiller_data__SWIG_0(), true) {
    SwigDirectorConnect();
  }

  /// <summary>
  /// Builds a native copy of copy, passing a zero handle if copy is null. A pending native error is
  /// thrown before SwigDirectorConnect runs, so a failed copy never registers delegates.
  /// </summary>
  public ms_distiller_data(ms_distiller_data copy) : this(msparserPINVOKE.new_ms_distiller_data__SWIG_1(ms_distiller_data.getCPtr(copy)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    SwigDirectorConnect();
  }

  /// <summary>
  /// If the runtime type overrides this method, ordinary virtual dispatch would have gone to the
  /// override, so reaching this body means the override called base. In that case the explicit
  /// native variant runs the native implementation directly instead of dispatching back to the
  /// override. Otherwise the normal native entry is used. The other virtual methods below make the
  /// same choice.
  /// </summary>
  public virtual string getDistillerVersion() {
    string ret = (SwigDerivedClassHasMethod("getDistillerVersion", swigMethodTypes0) ? msparserPINVOKE.ms_distiller_data_getDistillerVersionSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getDistillerVersion(swigCPtr));
    return ret;
  }

  public virtual int getDistillerExperimentType() {
    int ret = (SwigDerivedClassHasMethod("getDistillerExperimentType", swigMethodTypes1) ? msparserPINVOKE.ms_distiller_data_getDistillerExperimentTypeSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getDistillerExperimentType(swigCPtr));
    return ret;
  }

  /// <summary>
  /// Not virtual and never routed through a delegate. A null right is passed as a zero handle.
  /// </summary>
  public void copyFrom(ms_distiller_data right) {
    msparserPINVOKE.ms_distiller_data_copyFrom(swigCPtr, ms_distiller_data.getCPtr(right));
  }

  public virtual int getSearchCount() {
    int ret = (SwigDerivedClassHasMethod("getSearchCount", swigMethodTypes2) ? msparserPINVOKE.ms_distiller_data_getSearchCountSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getSearchCount(swigCPtr));
    return ret;
  }

  /// <summary>
  /// The wrapper is created without ownership, so disposing it deletes nothing and it depends on
  /// this object's native data staying alive. Unlike getQuantForSearch, a zero result is still
  /// wrapped rather than turned into null.
  /// </summary>
  public virtual ms_distiller_data_search getSearch(int index) {
    ms_distiller_data_search ret = new ms_distiller_data_search((SwigDerivedClassHasMethod("getSearch", swigMethodTypes3) ? msparserPINVOKE.ms_distiller_data_getSearchSwigExplicitms_distiller_data(swigCPtr, index) : msparserPINVOKE.ms_distiller_data_getSearch(swigCPtr, index)), false);
    return ret;
  }

  public virtual int getLoadedSearchIndex() {
    int ret = (SwigDerivedClassHasMethod("getLoadedSearchIndex", swigMethodTypes4) ? msparserPINVOKE.ms_distiller_data_getLoadedSearchIndexSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getLoadedSearchIndex(swigCPtr));
    return ret;
  }

  public virtual int getQuantCount() {
    int ret = (SwigDerivedClassHasMethod("getQuantCount", swigMethodTypes5) ? msparserPINVOKE.ms_distiller_data_getQuantCountSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getQuantCount(swigCPtr));
    return ret;
  }

  /// <summary>
  /// Wraps the indexed entry without ownership, in the same way as getSearch.
  /// </summary>
  public virtual ms_distiller_data_quant getQuant(int index) {
    ms_distiller_data_quant ret = new ms_distiller_data_quant((SwigDerivedClassHasMethod("getQuant", swigMethodTypes6) ? msparserPINVOKE.ms_distiller_data_getQuantSwigExplicitms_distiller_data(swigCPtr, index) : msparserPINVOKE.ms_distiller_data_getQuant(swigCPtr, index)), false);
    return ret;
  }

  /// <summary>
  /// Returns null when the native call returns a zero pointer. The pending-exception check comes
  /// after the wrapping, so a native error still throws instead of returning null.
  /// </summary>
  public virtual ms_distiller_data_quant getQuantForSearch(string taskId) {
    IntPtr cPtr = (SwigDerivedClassHasMethod("getQuantForSearch", swigMethodTypes7) ? msparserPINVOKE.ms_distiller_data_getQuantForSearchSwigExplicitms_distiller_data(swigCPtr, taskId) : msparserPINVOKE.ms_distiller_data_getQuantForSearch(swigCPtr, taskId));
    ms_distiller_data_quant ret = (cPtr == IntPtr.Zero) ? null : new ms_distiller_data_quant(cPtr, false);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns a non-owning wrapper that stays valid only while this object's native data exists.
  /// getFragRulesFile and getQuantMethod below work the same way.
  /// </summary>
  public virtual ms_datfile getDatfile() {
    ms_datfile ret = new ms_datfile((SwigDerivedClassHasMethod("getDatfile", swigMethodTypes8) ? msparserPINVOKE.ms_distiller_data_getDatfileSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getDatfile(swigCPtr)), false);
    return ret;
  }

  public virtual ms_fragrulesfile getFragRulesFile() {
    ms_fragrulesfile ret = new ms_fragrulesfile((SwigDerivedClassHasMethod("getFragRulesFile", swigMethodTypes9) ? msparserPINVOKE.ms_distiller_data_getFragRulesFileSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getFragRulesFile(swigCPtr)), false);
    return ret;
  }

  public virtual ms_quant_method getQuantMethod() {
    ms_quant_method ret = new ms_quant_method((SwigDerivedClassHasMethod("getQuantMethod", swigMethodTypes10) ? msparserPINVOKE.ms_distiller_data_getQuantMethodSwigExplicitms_distiller_data(swigCPtr) : msparserPINVOKE.ms_distiller_data_getQuantMethod(swigCPtr)), false);
    return ret;
  }

  /// <summary>
  /// Unlike the other object accessors, the result is wrapped with ownership, so disposing the
  /// returned params object deletes its native memory.
  /// </summary>
  public virtual ms_mascotresults_params get_ms_mascotresults_params(int searchIndex) {
    ms_mascotresults_params ret = new ms_mascotresults_params((SwigDerivedClassHasMethod("get_ms_mascotresults_params", swigMethodTypes11) ? msparserPINVOKE.ms_distiller_data_get_ms_mascotresults_paramsSwigExplicitms_distiller_data(swigCPtr, searchIndex) : msparserPINVOKE.ms_distiller_data_get_ms_mascotresults_params(swigCPtr, searchIndex)), true);
    return ret;
  }

  /// <summary>
  /// Returns the native success flag. An exception raised natively during the call is rethrown here
  /// instead of returning.
  /// </summary>
  public virtual bool loadXml(string xmlSchemaPath, string xmlText) {
    bool ret = (SwigDerivedClassHasMethod("loadXml", swigMethodTypes12) ? msparserPINVOKE.ms_distiller_data_loadXmlSwigExplicitms_distiller_data(swigCPtr, xmlSchemaPath, xmlText) : msparserPINVOKE.ms_distiller_data_loadXml(swigCPtr, xmlSchemaPath, xmlText));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual bool loadXmlFile(string xmlSchemaPath, string xmlFilename) {
    bool ret = (SwigDerivedClassHasMethod("loadXmlFile", swigMethodTypes13) ? msparserPINVOKE.ms_distiller_data_loadXmlFileSwigExplicitms_distiller_data(swigCPtr, xmlSchemaPath, xmlFilename) : msparserPINVOKE.ms_distiller_data_loadXmlFile(swigCPtr, xmlSchemaPath, xmlFilename));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The stream is passed by handle and is not taken over. A null stream becomes a zero handle.
  /// </summary>
  public virtual bool loadXmlStream(string xmlSchemaPath, ms_input_string_stream xmlStream) {
    bool ret = (SwigDerivedClassHasMethod("loadXmlStream", swigMethodTypes14) ? msparserPINVOKE.ms_distiller_data_loadXmlStreamSwigExplicitms_distiller_data(swigCPtr, xmlSchemaPath, ms_input_string_stream.getCPtr(xmlStream)) : msparserPINVOKE.ms_distiller_data_loadXmlStream(swigCPtr, xmlSchemaPath, ms_input_string_stream.getCPtr(xmlStream)));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public virtual bool saveXmlFile(string xmlSchemaPath, string xmlFilename) {
    bool ret = (SwigDerivedClassHasMethod("saveXmlFile", swigMethodTypes15) ? msparserPINVOKE.ms_distiller_data_saveXmlFileSwigExplicitms_distiller_data(swigCPtr, xmlSchemaPath, xmlFilename) : msparserPINVOKE.ms_distiller_data_saveXmlFile(swigCPtr, xmlSchemaPath, xmlFilename));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Returns the native int result unless a pending native exception is thrown first.
  /// </summary>
  public virtual int addQuant(string taskId) {
    int ret = (SwigDerivedClassHasMethod("addQuant", swigMethodTypes16) ? msparserPINVOKE.ms_distiller_data_addQuantSwigExplicitms_distiller_data(swigCPtr, taskId) : msparserPINVOKE.ms_distiller_data_addQuant(swigCPtr, taskId));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Creates a delegate only for each virtual method the runtime type overrides and leaves the rest
  /// null. All seventeen delegates are passed in index order 0 to 16, and that order must match the
  /// delegate types and swigMethodTypes arrays. Keeping the delegates in fields keeps them
  /// reachable by the garbage collector for as long as this wrapper lives, which native callbacks
  /// into them require.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("getDistillerVersion", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_distiller_data_0(SwigDirectorMethodgetDistillerVersion);
    if (SwigDerivedClassHasMethod("getDistillerExperimentType", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_distiller_data_1(SwigDirectorMethodgetDistillerExperimentType);
    if (SwigDerivedClassHasMethod("getSearchCount", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_distiller_data_2(SwigDirectorMethodgetSearchCount);
    if (SwigDerivedClassHasMethod("getSearch", swigMethodTypes3))
      swigDelegate3 = new SwigDelegatems_distiller_data_3(SwigDirectorMethodgetSearch);
    if (SwigDerivedClassHasMethod("getLoadedSearchIndex", swigMethodTypes4))
      swigDelegate4 = new SwigDelegatems_distiller_data_4(SwigDirectorMethodgetLoadedSearchIndex);
    if (SwigDerivedClassHasMethod("getQuantCount", swigMethodTypes5))
      swigDelegate5 = new SwigDelegatems_distiller_data_5(SwigDirectorMethodgetQuantCount);
    if (SwigDerivedClassHasMethod("getQuant", swigMethodTypes6))
      swigDelegate6 = new SwigDelegatems_distiller_data_6(SwigDirectorMethodgetQuant);
    if (SwigDerivedClassHasMethod("getQuantForSearch", swigMethodTypes7))
      swigDelegate7 = new SwigDelegatems_distiller_data_7(SwigDirectorMethodgetQuantForSearch);
    if (SwigDerivedClassHasMethod("getDatfile", swigMethodTypes8))
      swigDelegate8 = new SwigDelegatems_distiller_data_8(SwigDirectorMethodgetDatfile);
    if (SwigDerivedClassHasMethod("getFragRulesFile", swigMethodTypes9))
      swigDelegate9 = new SwigDelegatems_distiller_data_9(SwigDirectorMethodgetFragRulesFile);
    if (SwigDerivedClassHasMethod("getQuantMethod", swigMethodTypes10))
      swigDelegate10 = new SwigDelegatems_distiller_data_10(SwigDirectorMethodgetQuantMethod);
    if (SwigDerivedClassHasMethod("get_ms_mascotresults_params", swigMethodTypes11))
      swigDelegate11 = new SwigDelegatems_distiller_data_11(SwigDirectorMethodget_ms_mascotresults_params);
    if (SwigDerivedClassHasMethod("loadXml", swigMethodTypes12))
      swigDelegate12 = new SwigDelegatems_distiller_data_12(SwigDirectorMethodloadXml);
    if (SwigDerivedClassHasMethod("loadXmlFile", swigMethodTypes13))
      swigDelegate13 = new SwigDelegatems_distiller_data_13(SwigDirectorMethodloadXmlFile);
    if (SwigDerivedClassHasMethod("loadXmlStream", swigMethodTypes14))
      swigDelegate14 = new SwigDelegatems_distiller_data_14(SwigDirectorMethodloadXmlStream);
    if (SwigDerivedClassHasMethod("saveXmlFile", swigMethodTypes15))
      swigDelegate15 = new SwigDelegatems_distiller_data_15(SwigDirectorMethodsaveXmlFile);
    if (SwigDerivedClassHasMethod("addQuant", swigMethodTypes16))
      swigDelegate16 = new SwigDelegatems_distiller_data_16(SwigDirectorMethodaddQuant);
    msparserPINVOKE.ms_distiller_data_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2, swigDelegate3, swigDelegate4, swigDelegate5, swigDelegate6, swigDelegate7, swigDelegate8, swigDelegate9, swigDelegate10, swigDelegate11, swigDelegate12, swigDelegate13, swigDelegate14, swigDelegate15, swigDelegate16);
  }

  /// <summary>
  /// Searches the runtime type's instance methods, public and non-public, for one with this name
  /// and exactly these parameter types that overrides the base definition. For a subclass that
  /// overrides getSearchCount(), the method found is declared in the subclass while its base
  /// definition is declared in ms_distiller_data, so the result is true. A plain ms_distiller_data
  /// instance returns false because the declaring type is not a subclass.
  /// </summary>
  private bool SwigDerivedClassHasMethod(string methodName, Type[] methodTypes) {
    System.Reflection.MethodInfo[] methodInfos = this.GetType().GetMethods(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
    foreach (System.Reflection.MethodInfo methodInfo in methodInfos) {
      if (methodInfo.DeclaringType == null)
        continue;
      if (methodInfo.Name != methodName)
        continue;
      System.Reflection.ParameterInfo[] parameters = methodInfo.GetParameters();
      if (parameters.Length != methodTypes.Length)
        continue;
      bool parametersMatch = true;
      for (int i = 0; i < parameters.Length; i++) {
        // Parameter types must match exactly. An overload taking a derived parameter type does not
        // count as an override.
        if (parameters[i].ParameterType != methodTypes[i]) {
          parametersMatch = false;
          break;
        }
      }
      if (!parametersMatch)
        continue;
      // A method declared with new virtual in a subclass is its own base definition, so it fails
      // the last test and is not treated as an override.
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_distiller_data)) &&
        methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType) {
        return true;
      }
    }
    return false;
  }

  /// <summary>
  /// Called from native code through swigDelegate0. The virtual call reaches the C# override. The
  /// other SwigDirectorMethod bodies forward their calls in the same way.
  /// </summary>
  private string SwigDirectorMethodgetDistillerVersion() {
    return getDistillerVersion();
  }

  private int SwigDirectorMethodgetDistillerExperimentType() {
    return getDistillerExperimentType();
  }

  private int SwigDirectorMethodgetSearchCount() {
    return getSearchCount();
  }

  /// <summary>
  /// Returns the raw handle of the wrapper produced by the override, or a zero pointer if it
  /// returned null. The C# wrapper keeps ownership of any native memory.
  /// </summary>
  private IntPtr SwigDirectorMethodgetSearch(int index) {
    return ms_distiller_data_search.getCPtr(getSearch(index)).Handle;
  }

  private int SwigDirectorMethodgetLoadedSearchIndex() {
    return getLoadedSearchIndex();
  }

  private int SwigDirectorMethodgetQuantCount() {
    return getQuantCount();
  }

  private IntPtr SwigDirectorMethodgetQuant(int index) {
    return ms_distiller_data_quant.getCPtr(getQuant(index)).Handle;
  }

  private IntPtr SwigDirectorMethodgetQuantForSearch(string taskId) {
    return ms_distiller_data_quant.getCPtr(getQuantForSearch(taskId)).Handle;
  }

  private IntPtr SwigDirectorMethodgetDatfile() {
    return ms_datfile.getCPtr(getDatfile()).Handle;
  }

  private IntPtr SwigDirectorMethodgetFragRulesFile() {
    return ms_fragrulesfile.getCPtr(getFragRulesFile()).Handle;
  }

  private IntPtr SwigDirectorMethodgetQuantMethod() {
    return ms_quant_method.getCPtr(getQuantMethod()).Handle;
  }

  private IntPtr SwigDirectorMethodget_ms_mascotresults_params(int searchIndex) {
    return ms_mascotresults_params.getCPtr(get_ms_mascotresults_params(searchIndex)).Handle;
  }

  private bool SwigDirectorMethodloadXml(string xmlSchemaPath, string xmlText) {
    return loadXml(xmlSchemaPath, xmlText);
  }

  private bool SwigDirectorMethodloadXmlFile(string xmlSchemaPath, string xmlFilename) {
    return loadXmlFile(xmlSchemaPath, xmlFilename);
  }

  /// <summary>
  /// Wraps the incoming native stream without ownership so the override cannot delete it. A zero
  /// pointer reaches the override as null.
  /// </summary>
  private bool SwigDirectorMethodloadXmlStream(string xmlSchemaPath, IntPtr xmlStream) {
    return loadXmlStream(xmlSchemaPath, (xmlStream == IntPtr.Zero) ? null : new ms_input_string_stream(xmlStream, false));
  }

  private bool SwigDirectorMethodsaveXmlFile(string xmlSchemaPath, string xmlFilename) {
    return saveXmlFile(xmlSchemaPath, xmlFilename);
  }

  private int SwigDirectorMethodaddQuant(string taskId) {
    return addQuant(taskId);
  }

  /// <summary>
  /// Callback signatures that mirror the virtual methods, numbered in the order used by
  /// SwigDirectorConnect. Object parameters and results cross the boundary as IntPtr.
  /// </summary>
  public delegate string SwigDelegatems_distiller_data_0();
  public delegate int SwigDelegatems_distiller_data_1();
  public delegate int SwigDelegatems_distiller_data_2();
  public delegate IntPtr SwigDelegatems_distiller_data_3(int index);
  public delegate int SwigDelegatems_distiller_data_4();
  public delegate int SwigDelegatems_distiller_data_5();
  public delegate IntPtr SwigDelegatems_distiller_data_6(int index);
  public delegate IntPtr SwigDelegatems_distiller_data_7(string taskId);
  public delegate IntPtr SwigDelegatems_distiller_data_8();
  public delegate IntPtr SwigDelegatems_distiller_data_9();
  public delegate IntPtr SwigDelegatems_distiller_data_10();
  public delegate IntPtr SwigDelegatems_distiller_data_11(int searchIndex);
  public delegate bool SwigDelegatems_distiller_data_12(string xmlSchemaPath, string xmlText);
  public delegate bool SwigDelegatems_distiller_data_13(string xmlSchemaPath, string xmlFilename);
  public delegate bool SwigDelegatems_distiller_data_14(string xmlSchemaPath, IntPtr xmlStream);
  public delegate bool SwigDelegatems_distiller_data_15(string xmlSchemaPath, string xmlFilename);
  public delegate int SwigDelegatems_distiller_data_16(string taskId);

  /// <summary>
  /// Assigned only when the matching method is overridden and null otherwise. Each field holds its
  /// delegate alive while native code may call it.
  /// </summary>
  private SwigDelegatems_distiller_data_0 swigDelegate0;
  private SwigDelegatems_distiller_data_1 swigDelegate1;
  private SwigDelegatems_distiller_data_2 swigDelegate2;
  private SwigDelegatems_distiller_data_3 swigDelegate3;
  private SwigDelegatems_distiller_data_4 swigDelegate4;
  private SwigDelegatems_distiller_data_5 swigDelegate5;
  private SwigDelegatems_distiller_data_6 swigDelegate6;
  private SwigDelegatems_distiller_data_7 swigDelegate7;
  private SwigDelegatems_distiller_data_8 swigDelegate8;
  private SwigDelegatems_distiller_data_9 swigDelegate9;
  private SwigDelegatems_distiller_data_10 swigDelegate10;
  private SwigDelegatems_distiller_data_11 swigDelegate11;
  private SwigDelegatems_distiller_data_12 swigDelegate12;
  private SwigDelegatems_distiller_data_13 swigDelegate13;
  private SwigDelegatems_distiller_data_14 swigDelegate14;
  private SwigDelegatems_distiller_data_15 swigDelegate15;
  private SwigDelegatems_distiller_data_16 swigDelegate16;

  /// <summary>
  /// Parameter type lists used by SwigDerivedClassHasMethod, where index N matches delegate N. If a
  /// virtual method's parameters change without updating its list, the override is no longer
  /// detected.
  /// </summary>
  private static Type[] swigMethodTypes0 = new Type[] {  };
  private static Type[] swigMethodTypes1 = new Type[] {  };
  private static Type[] swigMethodTypes2 = new Type[] {  };
  private static Type[] swigMethodTypes3 = new Type[] { typeof(int) };
  private static Type[] swigMethodTypes4 = new Type[] {  };
  private static Type[] swigMethodTypes5 = new Type[] {  };
  private static Type[] swigMethodTypes6 = new Type[] { typeof(int) };
  private static Type[] swigMethodTypes7 = new Type[] { typeof(string) };
  private static Type[] swigMethodTypes8 = new Type[] {  };
  private static Type[] swigMethodTypes9 = new Type[] {  };
  private static Type[] swigMethodTypes10 = new Type[] {  };
  private static Type[] swigMethodTypes11 = new Type[] { typeof(int) };
  private static Type[] swigMethodTypes12 = new Type[] { typeof(string), typeof(string) };
  private static Type[] swigMethodTypes13 = new Type[] { typeof(string), typeof(string) };
  private static Type[] swigMethodTypes14 = new Type[] { typeof(string), typeof(ms_input_string_stream) };
  private static Type[] swigMethodTypes15 = new Type[] { typeof(string), typeof(string) };
  private static Type[] swigMethodTypes16 = new Type[] { typeof(string) };
}
}

/*
 * Wraps a native input string stream and lets a C# subclass stand in for its beginRead, read and
 * endRead methods. The constructor creates the native object and then connects delegates for just
 * the methods the runtime subclass overrides, so native code calling those methods reaches the C#
 * overrides. Each public virtual method uses reflection on every call to choose between two native
 * entry points, depending on whether the current type overrides it. Ownership and disposal work as
 * in the other wrappers.
 */
using System;
using System.Runtime.InteropServices;

namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_input_string_stream : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal ms_input_string_stream(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_input_string_stream obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_input_string_stream obj) {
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

  ~ms_input_string_stream() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_input_string_stream(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  public virtual void beginRead() {
    // When a subclass overrides beginRead, this base version is reached only through a base call
    // from that override, so the Explicit entry is used to run the native implementation itself
    // rather than dispatch back into the override.
    if (SwigDerivedClassHasMethod("beginRead", swigMethodTypes0)) msparserPINVOKE.ms_input_string_stream_beginReadSwigExplicitms_input_string_stream(swigCPtr); else msparserPINVOKE.ms_input_string_stream_beginRead(swigCPtr);
  }

  public virtual string read(uint maxToRead) {
    // Same choice as beginRead: the Explicit entry is taken only when the runtime type overrides
    // read(uint).
    string ret = (SwigDerivedClassHasMethod("read", swigMethodTypes1)) ? msparserPINVOKE.ms_input_string_stream_readSwigExplicitms_input_string_stream(swigCPtr, maxToRead) : msparserPINVOKE.ms_input_string_stream_read(swigCPtr, maxToRead);
    return ret;
  }

  public virtual void endRead() {
    if (SwigDerivedClassHasMethod("endRead", swigMethodTypes2)) msparserPINVOKE.ms_input_string_stream_endReadSwigExplicitms_input_string_stream(swigCPtr); else msparserPINVOKE.ms_input_string_stream_endRead(swigCPtr);
  }

  public ms_input_string_stream() : this(msparserPINVOKE.new_ms_input_string_stream(), true) {
    // Runs after the native object exists, because connecting needs swigCPtr to be set.
    SwigDirectorConnect();
  }

  /// <summary>
  /// Only overridden methods get a delegate; the others stay null when passed to the native connect
  /// call. Storing the delegates in fields keeps them reachable for as long as this wrapper lives.
  /// </summary>
  private void SwigDirectorConnect() {
    if (SwigDerivedClassHasMethod("beginRead", swigMethodTypes0))
      swigDelegate0 = new SwigDelegatems_input_string_stream_0(SwigDirectorMethodbeginRead);
    if (SwigDerivedClassHasMethod("read", swigMethodTypes1))
      swigDelegate1 = new SwigDelegatems_input_string_stream_1(SwigDirectorMethodread);
    if (SwigDerivedClassHasMethod("endRead", swigMethodTypes2))
      swigDelegate2 = new SwigDelegatems_input_string_stream_2(SwigDirectorMethodendRead);
    msparserPINVOKE.ms_input_string_stream_director_connect(swigCPtr, swigDelegate0, swigDelegate1, swigDelegate2);
  }

  /// <summary>
  /// Scans the public and non-public instance methods of the runtime type for a name and an exact
  /// parameter-type list. For a subclass overriding read(uint), the match is declared in that
  /// subclass while its base definition is declared here, so the result is true. A subclass adding
  /// only read(int), or hiding read with a new virtual method whose base definition is itself,
  /// gives false.
  /// </summary>
  private bool SwigDerivedClassHasMethod(string methodName, Type[] methodTypes) {
    System.Reflection.MethodInfo[] methodInfos = this.GetType().GetMethods(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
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
      // Methods declared on this class itself fail IsSubclassOf, so a plain ms_input_string_stream
      // never reports an override.
      if (methodInfo.IsVirtual && methodInfo.DeclaringType.IsSubclassOf(typeof(ms_input_string_stream)) && methodInfo.DeclaringType != methodInfo.GetBaseDefinition().DeclaringType)
        return true;
    }
    return false;
  }
  private void SwigDirectorMethodbeginRead() {
    // Called back from native code through swigDelegate0; virtual dispatch sends it to the
    // subclass override.
    beginRead();
  }

  private string SwigDirectorMethodread(uint maxToRead) {
    return read(maxToRead);
  }

  private void SwigDirectorMethodendRead() {
    endRead();
  }

  public delegate void SwigDelegatems_input_string_stream_0();
  public delegate string SwigDelegatems_input_string_stream_1(uint maxToRead);
  public delegate void SwigDelegatems_input_string_stream_2();

  private SwigDelegatems_input_string_stream_0 swigDelegate0;
  private SwigDelegatems_input_string_stream_1 swigDelegate1;
  private SwigDelegatems_input_string_stream_2 swigDelegate2;

  /// <summary>
  /// Parameter lists for the reflection check, in the same order as swigDelegate0 to swigDelegate2.
  /// </summary>
  private static Type[] swigMethodTypes0 = new Type[] {  };
  private static Type[] swigMethodTypes1 = new Type[] { typeof(uint) };
  private static Type[] swigMethodTypes2 = new Type[] {  };
}

}

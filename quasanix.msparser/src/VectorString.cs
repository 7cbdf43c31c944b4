namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// Wraps a native vector of strings that native calls fill or return. With cMemoryOwn true, disposing
/// this wrapper deletes the native vector.
/// </summary>
public class VectorString : IDisposable {
  private HandleRef swigCPtr;
  protected bool swigCMemOwn;

  internal VectorString(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(VectorString obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  ~VectorString() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_VectorString(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }
}

}

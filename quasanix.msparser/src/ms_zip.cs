/*
 * Wraps a native zip object that is built from a buffer, a string or a flag marked as zipped or
 * not, and can return its data in zipped or unzipped form. Each public constructor creates the
 * native object and marks it as owned. Dispose deletes the object once and then zeroes the handle,
 * and swigRelease hands the pointer to the caller by clearing ownership before it disposes. Every
 * instance method forwards swigCPtr to a native function. The string-based calls then check
 * SWIGPendingException and rethrow any error the native side recorded.
 */
namespace quasanix.msparser {
  public class ms_zip : ms_errors {
    private System.Runtime.InteropServices.HandleRef swigCPtr;

    /// <summary>
    /// The base ms_errors gets the pointer converted by ms_zip_SWIGUpcast, while this class keeps
    /// the original, so both levels refer to the same native object.
    /// </summary>
    internal ms_zip(System.IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_zip_SWIGUpcast(cPtr), cMemoryOwn) {
      swigCPtr = new System.Runtime.InteropServices.HandleRef(this, cPtr);
    }

    internal static System.Runtime.InteropServices.HandleRef getCPtr(ms_zip obj) {
      return (obj == null) ? new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero) : obj.swigCPtr;
    }

    internal static System.Runtime.InteropServices.HandleRef swigRelease(ms_zip obj) {
      if (obj != null) {
        // Only an owning wrapper can give its pointer away. Ownership is cleared before Dispose,
        // so Dispose zeroes the handle without deleting the object the caller now holds.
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

    protected override void Dispose(bool disposing) {
      // The lock makes Dispose calls run one at a time, and the zero-handle check makes every call
      // after the first skip the native delete.
      lock(this) {
        if (swigCPtr.Handle != System.IntPtr.Zero) {
          if (swigCMemOwn) {
            swigCMemOwn = false;
            msparserPINVOKE.delete_ms_zip(swigCPtr);
          }
          // Zeroing happens whether or not the object was owned, so a later Dispose skips this
          // block, but base.Dispose still runs on every call.
          swigCPtr = new System.Runtime.InteropServices.HandleRef(null, System.IntPtr.Zero);
        }
        base.Dispose(disposing);
      }
    }

    /// <summary>
    /// Passes true for ownership, so disposing this wrapper deletes the native object.
    /// </summary>
    public ms_zip(bool isZipped, SWIGTYPE_p_unsigned_char buffer, uint len) : this(msparserPINVOKE.new_ms_zip__SWIG_0(isZipped, SWIGTYPE_p_unsigned_char.getCPtr(buffer), len), true) {
    }

    public ms_zip(bool isZipped, string buffer) : this(msparserPINVOKE.new_ms_zip__SWIG_1(isZipped, buffer), true) {
      // Errors that the native constructor records as pending surface here as a managed exception,
      // thrown after the wrapper has been built.
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public ms_zip(bool isZipped) : this(msparserPINVOKE.new_ms_zip__SWIG_2(isZipped), true) {
    }

    /// <summary>
    /// A null src reaches the native copy constructor as a zero pointer through getCPtr.
    /// </summary>
    public ms_zip(ms_zip src) : this(msparserPINVOKE.new_ms_zip__SWIG_3(ms_zip.getCPtr(src)), true) {
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    }

    public void copyFrom(ms_zip right) {
      msparserPINVOKE.ms_zip_copyFrom(swigCPtr, ms_zip.getCPtr(right));
    }

    /// <summary>
    /// Feeds one more piece of string data to the native object and returns the compressed output
    /// for that call; pending native errors are rethrown before the result is returned.
    /// </summary>
    public string compressMore(string dataIn) {
      string ret = msparserPINVOKE.ms_zip_compressMore__SWIG_0(swigCPtr, dataIn);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// outputLen and dataOut are opaque native pointers, so the output length is written natively
    /// and cannot be read through this wrapper.
    /// </summary>
    public void compressMore(SWIGTYPE_p_unsigned_char dataIn, uint inputLen, SWIGTYPE_p_unsigned_char dataOut, SWIGTYPE_p_unsigned_long outputLen) {
      msparserPINVOKE.ms_zip_compressMore__SWIG_1(swigCPtr, SWIGTYPE_p_unsigned_char.getCPtr(dataIn), inputLen, SWIGTYPE_p_unsigned_char.getCPtr(dataOut), SWIGTYPE_p_unsigned_long.getCPtr(outputLen));
    }

    public string decompressMore(string dataIn) {
      string ret = msparserPINVOKE.ms_zip_decompressMore__SWIG_0(swigCPtr, dataIn);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    public void decompressMore(SWIGTYPE_p_unsigned_char dataIn, uint inputLen, SWIGTYPE_p_unsigned_char dataOut, SWIGTYPE_p_unsigned_long outputLen) {
      msparserPINVOKE.ms_zip_decompressMore__SWIG_1(swigCPtr, SWIGTYPE_p_unsigned_char.getCPtr(dataIn), inputLen, SWIGTYPE_p_unsigned_char.getCPtr(dataOut), SWIGTYPE_p_unsigned_long.getCPtr(outputLen));
    }

    /// <summary>
    /// Copies into the given native buffer of len bytes and returns the count that the native call
    /// reports.
    /// </summary>
    public uint getZipped(SWIGTYPE_p_unsigned_char buffer, uint len) {
      uint ret = msparserPINVOKE.ms_zip_getZipped__SWIG_0(swigCPtr, SWIGTYPE_p_unsigned_char.getCPtr(buffer), len);
      return ret;
    }

    public uint getUnZipped(SWIGTYPE_p_unsigned_char buffer, uint len) {
      uint ret = msparserPINVOKE.ms_zip_getUnZipped__SWIG_0(swigCPtr, SWIGTYPE_p_unsigned_char.getCPtr(buffer), len);
      return ret;
    }

    public string getZipped() {
      string ret = msparserPINVOKE.ms_zip_getZipped__SWIG_1(swigCPtr);
      return ret;
    }

    public string getUnZipped() {
      string ret = msparserPINVOKE.ms_zip_getUnZipped__SWIG_1(swigCPtr);
      return ret;
    }

    public uint getZippedLen() {
      uint ret = msparserPINVOKE.ms_zip_getZippedLen(swigCPtr);
      return ret;
    }

    public uint getUnZippedLen() {
      uint ret = msparserPINVOKE.ms_zip_getUnZippedLen(swigCPtr);
      return ret;
    }

    /// <summary>
    /// Both limits are read from native code once, when the type is initialized, and are not read
    /// again.
    /// </summary>
    public static readonly int MAX_UNCOMPRESSED_SIZE = msparserPINVOKE.ms_zip_MAX_UNCOMPRESSED_SIZE_get();
    public static readonly int MAX_COMPRESSED_SIZE = msparserPINVOKE.ms_zip_MAX_COMPRESSED_SIZE_get();
  }

}

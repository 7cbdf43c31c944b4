/*
 * Exposes a native file-utility object to .NET through P/Invoke calls into msparserPINVOKE. Each
 * instance holds a handle to a native object plus a flag saying whether this wrapper must delete
 * it, and Dispose, the finalizer and swigRelease all coordinate through those two fields. Most
 * methods are static and forward their arguments straight to a native entry point, while
 * setAccessRights, getSARExtendedErrorCode and the findOpen, findNext, findClose sequence use the
 * instance handle. Many calls check for a pending native exception afterwards and rethrow it, so
 * native failures surface as .NET exceptions.
 */
namespace quasanix.msparser {
    using System;
    using System.Runtime.InteropServices;

public class ms_fileutilities : IDisposable {
  /// <summary>
  /// Handle to the native object; HandleRef keeps this wrapper reachable while a native call using
  /// it is in progress. It is reset to a zero handle once disposed.
  /// </summary>
  private HandleRef swigCPtr;
  /// <summary>
  /// True when this wrapper is responsible for deleting the native object; only an owning wrapper
  /// calls delete_ms_fileutilities.
  /// </summary>
  protected bool swigCMemOwn;

  internal ms_fileutilities(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// A null wrapper maps to a zero handle, so passing null to a native call passes a null pointer
  /// instead of throwing.
  /// </summary>
  internal static HandleRef getCPtr(ms_fileutilities obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Hands ownership of the native object to the caller. The flag is cleared before Dispose runs,
  /// so Dispose only zeroes the handle and skips the delete, and the returned pointer stays valid.
  /// </summary>
  internal static HandleRef swigRelease(ms_fileutilities obj) {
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
  /// Runs only if Dispose was never called, because Dispose suppresses finalization; it still frees
  /// an owned native object.
  /// </summary>
  ~ms_fileutilities() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    GC.SuppressFinalize(this);
  }

  /// <summary>
  /// The lock and the zero-handle check make repeated or concurrent disposal harmless: the first
  /// call deletes the native object (if owned) and zeroes the handle, and later calls find the zero
  /// handle and do nothing.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_fileutilities(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

    /// <summary>
    /// Creates a new native object and takes ownership of it, so disposing this wrapper deletes it.
    /// </summary>
    public ms_fileutilities() : this(msparserPINVOKE.new_ms_fileutilities(), true) {
    }

    /// <summary>
    /// The overloads with and without err call separate native entry points; a null err becomes a
    /// zero pointer through getCPtr.
    /// </summary>
    public static long getLastModificationTime(string filename, ms_errs err) {
      long ret = msparserPINVOKE.ms_fileutilities_getLastModificationTime__SWIG_0(filename, ms_errs.getCPtr(err));
      return ret;
    }

    public static long getLastModificationTime(string filename) {
      long ret = msparserPINVOKE.ms_fileutilities_getLastModificationTime__SWIG_1(filename);
      return ret;
    }

    public static void setLastModificationTime(string filename, long modificationTime, ms_errs err) {
      msparserPINVOKE.ms_fileutilities_setLastModificationTime__SWIG_0(filename, modificationTime, ms_errs.getCPtr(err));
    }

    public static void setLastModificationTime(string filename, long modificationTime) {
      msparserPINVOKE.ms_fileutilities_setLastModificationTime__SWIG_1(filename, modificationTime);
    }

    public static ulong getFileSize(string filename, ms_errs err) {
      ulong ret = msparserPINVOKE.ms_fileutilities_getFileSize__SWIG_0(filename, ms_errs.getCPtr(err));
      return ret;
    }

    public static ulong getFileSize(string filename) {
      ulong ret = msparserPINVOKE.ms_fileutilities_getFileSize__SWIG_1(filename);
      return ret;
    }

    /// <summary>
    /// Each overload maps to its own native entry point (_SWIG_0, _SWIG_1, _SWIG_2), so dropping
    /// trailing arguments selects a different native function rather than filling in defaults here.
    /// </summary>
    public static string findMascotDat(string szMascotDatFilename, ms_errs err, int timeoutSec) {
      string ret = msparserPINVOKE.ms_fileutilities_findMascotDat__SWIG_0(szMascotDatFilename, ms_errs.getCPtr(err), timeoutSec);
      return ret;
    }

    public static string findMascotDat(string szMascotDatFilename, ms_errs err) {
      string ret = msparserPINVOKE.ms_fileutilities_findMascotDat__SWIG_1(szMascotDatFilename, ms_errs.getCPtr(err));
      return ret;
    }

    public static string findMascotDat(string szMascotDatFilename) {
      string ret = msparserPINVOKE.ms_fileutilities_findMascotDat__SWIG_2(szMascotDatFilename);
      return ret;
    }

    public static bool doesFileExist(string filename) {
      bool ret = msparserPINVOKE.ms_fileutilities_doesFileExist(filename);
      return ret;
    }

    public static bool isFileWritable(string filePath) {
      bool ret = msparserPINVOKE.ms_fileutilities_isFileWritable(filePath);
      return ret;
    }

  /// <summary>
  /// Success is zero and every failure is negative.
  /// </summary>
  public enum CMD_ARGUMENT_PARSE_RESULT {
    CMD_ARGUMENT_PARSE_OK = 0,
    CMD_ARGUMENT_PARSE_UNBALANCED = -1,
    CMD_ARGUMENT_PARSE_COLLISION = -2,
    CMD_ARGUMENT_PARSE_INVALIDCHAR = -3
  }

  /// <summary>
  /// Bit flags meant to be combined; CMPXML_IGN_DBL_MASK is 1|2|4|8 = 15, covering the four
  /// double-comparison flags. compareXmlFiles takes an int, so for example
  /// (int)(CMPXML_IGN_DBL_DIFF_10_PPM | CMPXML_IGN_FILE_URL) gives 4|256 = 260.
  /// </summary>
  public enum compareXMLFiles_flags {
    CMPXML_NO_FLAG = 0,
    CMPXML_IGN_DBL_IDENTICAL = 1,
    CMPXML_IGN_DBL_DIFF_100_PPM = 2,
    CMPXML_IGN_DBL_DIFF_10_PPM = 4,
    CMPXML_IGN_DBL_DIFF_1_PPM = 8,
    CMPXML_IGN_DBL_MASK = 15,
    CMPXML_STRIP_TRAILING_ZEROS = 16,
    CMPXML_IGN_COL_SIZE_EQ_ONE = 32,
    CMPXML_IGN_TODAY_DATE = 64,
    CMPXML_IGN_INF_999999 = 128,
    CMPXML_IGN_FILE_URL = 256,
    CMPXML_IGN_RAWFILE_NAME = 512
  }

  /// <summary>
  /// Result codes for setAccessRights, which casts the native integer to this type.
  /// </summary>
  public enum err_sar {
    SAR_SUCCESS = 0,
    SAR_FAIL_CHMOD = 1,
    SAR_FAIL_GET_NAMED_SECURITY_INFO = 2,
    SAR_FAIL_SET_ENTRIES_IN_ACL = 3,
    SAR_FAIL_SET_NAMED_SECURITY_INFO = 4,
    SAR_FAIL_CHOWN = 5
  }

    /// <summary>
    /// Uses this instance's handle, so it needs an undisposed object. A pending native exception is
    /// thrown before the result is returned.
    /// </summary>
    public ms_fileutilities.err_sar setAccessRights(string filename, bool bWrite, bool bExecute, bool isFile, ms_mascotoptions Options, bool avoid_reapply) {
      ms_fileutilities.err_sar ret = (ms_fileutilities.err_sar)msparserPINVOKE.ms_fileutilities_setAccessRights__SWIG_0(swigCPtr, filename, bWrite, bExecute, isFile, ms_mascotoptions.getCPtr(Options), avoid_reapply);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    public ms_fileutilities.err_sar setAccessRights(string filename, bool bWrite, bool bExecute, bool isFile, ms_mascotoptions Options) {
      ms_fileutilities.err_sar ret = (ms_fileutilities.err_sar)msparserPINVOKE.ms_fileutilities_setAccessRights__SWIG_1(swigCPtr, filename, bWrite, bExecute, isFile, ms_mascotoptions.getCPtr(Options));
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Read from the same instance that ran setAccessRights, since the value comes from that
    /// instance's native object.
    /// </summary>
    public uint getSARExtendedErrorCode() {
      uint ret = msparserPINVOKE.ms_fileutilities_getSARExtendedErrorCode(swigCPtr);
      return ret;
    }

    public static bool isDirectory(string path) {
      bool ret = msparserPINVOKE.ms_fileutilities_isDirectory(path);
      return ret;
    }

    /// <summary>
    /// The native call fills OUTPUT; any pending native exception is thrown before the int result
    /// is returned.
    /// </summary>
    public static int createDirectory(string directory, out string OUTPUT) {
      int ret = msparserPINVOKE.ms_fileutilities_createDirectory(directory, out OUTPUT);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    public static int deleteDirectory(string directory, bool bDeleteSubdirectories) {
      int ret = msparserPINVOKE.ms_fileutilities_deleteDirectory__SWIG_0(directory, bDeleteSubdirectories);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Separate native entry point from the two-argument overload.
    /// </summary>
    public static int deleteDirectory(string directory) {
      int ret = msparserPINVOKE.ms_fileutilities_deleteDirectory__SWIG_1(directory);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Starts a search held in this instance's native state. Call findNext until it returns false,
    /// then findClose.
    /// </summary>
    public bool findOpen(string directory, string wildcard) {
      bool ret = msparserPINVOKE.ms_fileutilities_findOpen(swigCPtr, directory, wildcard);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Returns the next matching name through fileName; a false result marks the end of the search.
    /// </summary>
    public bool findNext(out string fileName) {
      bool ret = msparserPINVOKE.ms_fileutilities_findNext(swigCPtr, out fileName);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Unlike the other find calls, this does not check for a pending native exception.
    /// </summary>
    public void findClose() {
      msparserPINVOKE.ms_fileutilities_findClose(swigCPtr);
    }

    public static string stripLastFolder(string pathname) {
      string ret = msparserPINVOKE.ms_fileutilities_stripLastFolder(pathname);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// The one-argument overload calls a separate native entry point instead of passing a value for
    /// b32bitEncoding.
    /// </summary>
    public static string getMD5Sum(string str, bool b32bitEncoding) {
      string ret = msparserPINVOKE.ms_fileutilities_getMD5Sum__SWIG_0(str, b32bitEncoding);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    public static string getMD5Sum(string str) {
      string ret = msparserPINVOKE.ms_fileutilities_getMD5Sum__SWIG_1(str);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// A null components becomes a zero pointer through getCPtr.
    /// </summary>
    public static int parseCommandLineArgumentString(string command, VectorString components) {
      int ret = msparserPINVOKE.ms_fileutilities_parseCommandLineArgumentString(command, VectorString.getCPtr(components));
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// flags takes a combination of compareXMLFiles_flags values cast to int. Three out strings
    /// come back from the native call alongside the bool result.
    /// </summary>
    public static bool compareXmlFiles(string filePath1, string filePath2, string schemaPath, int flags, VectorString ignoreElements, VectorString ignoreAttributes, ms_errs errs, out string OUTPUT, out string arg8, out string arg9) {
      bool ret = msparserPINVOKE.ms_fileutilities_compareXmlFiles(filePath1, filePath2, schemaPath, flags, VectorString.getCPtr(ignoreElements), VectorString.getCPtr(ignoreAttributes), ms_errs.getCPtr(errs), out OUTPUT, out arg8, out arg9);
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

    /// <summary>
    /// Returns the directory as a string and the bare file name through fileNameNoPath; a null
    /// errorHandler is passed as a zero pointer.
    /// </summary>
    public static string getCacheDirectory(string resFilePath, string cacheDirPattern, out string fileNameNoPath, ms_errs errorHandler) {
      string ret = msparserPINVOKE.ms_fileutilities_getCacheDirectory(resFilePath, cacheDirPattern, out fileNameNoPath, ms_errs.getCPtr(errorHandler));
      if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
      return ret;
    }

}

}

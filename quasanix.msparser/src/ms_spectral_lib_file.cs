/*
 * Wraps a native library file opened from a file name and an accession pattern, optionally with a
 * second file name. Its entries are addressed by number: the FromNumber methods return single
 * fields or a whole entry, findEntries returns matching numbers, and saveAs writes entries out
 * with optional annotation. Overloads that omit trailing arguments each call their own native
 * entry point rather than filling in defaults in managed code. Like ms_spectral_lib_entry, it sits
 * on ms_errors, which receives the upcast pointer while this class keeps its own.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;
  
public class ms_spectral_lib_file : ms_errors {
  /// <summary>
  /// Pointer to the object as this type; the base class holds the upcast form.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// The base stores the upcast pointer and the inherited ownership flag; this constructor adds
  /// only the pointer of this type.
  /// </summary>
  internal ms_spectral_lib_file(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_spectral_lib_file_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static new HandleRef getCPtr(ms_spectral_lib_file obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Throws unless this wrapper owns the object; it then clears the inherited flag so Dispose only
  /// drops the handle, and returns this type's pointer.
  /// </summary>
  internal static new HandleRef swigRelease(ms_spectral_lib_file obj) {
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
  /// Deletes through this type's native destructor before handing over to the base. The inherited
  /// ownership flag is already false when base.Dispose runs.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_spectral_lib_file(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// cdbFileName and regexForAccession are forwarded as given. The two-argument form calls a
  /// separate native constructor instead of passing a default, and neither constructor checks for a
  /// pending native exception.
  /// </summary>
  public ms_spectral_lib_file(string fileName, string regexForAccession, string cdbFileName) : this(msparserPINVOKE.new_ms_spectral_lib_file__SWIG_0(fileName, regexForAccession, cdbFileName), true) {
  }

  public ms_spectral_lib_file(string fileName, string regexForAccession) : this(msparserPINVOKE.new_ms_spectral_lib_file__SWIG_1(fileName, regexForAccession), true) {
  }

  public int getNumEntries() {
    int ret = msparserPINVOKE.ms_spectral_lib_file_getNumEntries(swigCPtr);
    return ret;
  }

  public int getNumResidues() {
    int ret = msparserPINVOKE.ms_spectral_lib_file_getNumResidues(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Each narrower overload drops the last criterion and calls a separate native function. The
  /// result is a new owning vectori of entry numbers that the caller should dispose.
  /// </summary>
  public vectori findEntries(string sequence, string checksum, string accession, string mods) {
    vectori ret = new vectori(msparserPINVOKE.ms_spectral_lib_file_findEntries__SWIG_0(swigCPtr, sequence, checksum, accession, mods), true);
    return ret;
  }

  public vectori findEntries(string sequence, string checksum, string accession) {
    vectori ret = new vectori(msparserPINVOKE.ms_spectral_lib_file_findEntries__SWIG_1(swigCPtr, sequence, checksum, accession), true);
    return ret;
  }

  public vectori findEntries(string sequence, string checksum) {
    vectori ret = new vectori(msparserPINVOKE.ms_spectral_lib_file_findEntries__SWIG_2(swigCPtr, sequence, checksum), true);
    return ret;
  }

  public vectori findEntries(string sequence) {
    vectori ret = new vectori(msparserPINVOKE.ms_spectral_lib_file_findEntries__SWIG_3(swigCPtr, sequence), true);
    return ret;
  }

  /// <summary>
  /// Returns a new owning wrapper, so disposing it deletes that native entry object. number is
  /// passed through without any range check here.
  /// </summary>
  public ms_spectral_lib_entry getEntryFromNumber(int number) {
    ms_spectral_lib_entry ret = new ms_spectral_lib_entry(msparserPINVOKE.ms_spectral_lib_file_getEntryFromNumber(swigCPtr, number), true);
    return ret;
  }

  /// <summary>
  /// Returns the same entry as a new owning VectorString of text lines rather than as a parsed
  /// entry object.
  /// </summary>
  public VectorString getEntryFromNumberAsText(int number) {
    VectorString ret = new VectorString(msparserPINVOKE.ms_spectral_lib_file_getEntryFromNumberAsText(swigCPtr, number), true);
    return ret;
  }

  /// <summary>
  /// Like the other FromNumber accessors below, this takes an entry number and returns a single
  /// field without building an entry wrapper.
  /// </summary>
  public string getAccessionFromNumber(int number) {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getAccessionFromNumber(swigCPtr, number);
    return ret;
  }

  public string getChecksumFromNumber(int number) {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getChecksumFromNumber(swigCPtr, number);
    return ret;
  }

  public string getSequenceFromNumber(int number) {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getSequenceFromNumber(swigCPtr, number);
    return ret;
  }

  public string getModsFromNumber(int number) {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getModsFromNumber(swigCPtr, number);
    return ret;
  }

  public double getPrecursorMZFromNumber(int number) {
    double ret = msparserPINVOKE.ms_spectral_lib_file_getPrecursorMZFromNumber(swigCPtr, number);
    return ret;
  }

  public int getPrecursorChargeFromNumber(int number) {
    int ret = msparserPINVOKE.ms_spectral_lib_file_getPrecursorChargeFromNumber(swigCPtr, number);
    return ret;
  }

  public VectorString getAllMods() {
    VectorString ret = new VectorString(msparserPINVOKE.ms_spectral_lib_file_getAllMods(swigCPtr), true);
    return ret;
  }

  /// <summary>
  /// The native integer is cast straight to FILE_FORMAT with no range check, so an unknown value
  /// yields an unnamed enum value.
  /// </summary>
  public FILE_FORMAT getFormat() {
    FILE_FORMAT ret = (FILE_FORMAT)msparserPINVOKE.ms_spectral_lib_file_getFormat(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Full form: whatToAnnotate crosses as its ordinal, so ANNOTATE_REPLACE_ALL is sent as 1. The
  /// start and end numbers, the tolerance, the unit string and the unimod pointer are forwarded
  /// unchanged, and the native bool is returned without a pending-exception check.
  /// </summary>
  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber, int endNumber, ms_spectral_lib_entry.WHAT_TO_ANNOTATE whatToAnnotate, double annotateTol, string annotateTolu, ms_umod_configfile unimod) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_0(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber, endNumber, (int)whatToAnnotate, annotateTol, annotateTolu, ms_umod_configfile.getCPtr(unimod));
    return ret;
  }

  /// <summary>
  /// Each shorter saveAs drops the last parameter of the previous overload and calls its own native
  /// entry point, down to saveAs(fileName) with nine variants in total.
  /// </summary>
  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber, int endNumber, ms_spectral_lib_entry.WHAT_TO_ANNOTATE whatToAnnotate, double annotateTol, string annotateTolu) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_1(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber, endNumber, (int)whatToAnnotate, annotateTol, annotateTolu);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber, int endNumber, ms_spectral_lib_entry.WHAT_TO_ANNOTATE whatToAnnotate, double annotateTol) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_2(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber, endNumber, (int)whatToAnnotate, annotateTol);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber, int endNumber, ms_spectral_lib_entry.WHAT_TO_ANNOTATE whatToAnnotate) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_3(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber, endNumber, (int)whatToAnnotate);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber, int endNumber) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_4(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber, endNumber);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat, int startNumber) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_5(swigCPtr, fileName, replaceProteinName, (int)fileFormat, startNumber);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName, FILE_FORMAT fileFormat) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_6(swigCPtr, fileName, replaceProteinName, (int)fileFormat);
    return ret;
  }

  public bool saveAs(string fileName, bool replaceProteinName) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_7(swigCPtr, fileName, replaceProteinName);
    return ret;
  }

  public bool saveAs(string fileName) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_saveAs__SWIG_8(swigCPtr, fileName);
    return ret;
  }

  public string getStatsInformation() {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getStatsInformation(swigCPtr);
    return ret;
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_spectral_lib_file_getFileName(swigCPtr);
    return ret;
  }

  /// <summary>
  /// minMz and maxMz are forwarded as given, without any check of their order.
  /// </summary>
  public int getQmatch(double minMz, double maxMz) {
    int ret = msparserPINVOKE.ms_spectral_lib_file_getQmatch(swigCPtr, minMz, maxMz);
    return ret;
  }

  /// <summary>
  /// getCPtr sends a zero pointer for a null unimod. Native errors queued during the check are
  /// rethrown before the result is returned.
  /// </summary>
  public bool verifyThatModsAreInUnimod(ms_umod_configfile unimod) {
    bool ret = msparserPINVOKE.ms_spectral_lib_file_verifyThatModsAreInUnimod(swigCPtr, ms_umod_configfile.getCPtr(unimod));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

}

}

/*
 * Wraps a native taxonomy-rules object behind a handle and exposes its settings as getter and
 * setter pairs, each forwarding straight to a msparserPINVOKE entry point with the stored pointer.
 * List-like settings follow a count, get-by-index, clear and append pattern: the description-line
 * exceptions, species, str, nodes and gencode files, prefix and suffix removes, and per-database
 * rules. None of them checks bounds on the managed side. Rule and file getters hand back wrappers
 * that do not own what they point to. The two public constructors create native objects that this
 * wrapper owns and deletes in Dispose, after which every call passes a zero handle to the native
 * side.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_taxonomyrules : ms_customproperty {
  /// <summary>
  /// Pointer to the native object as this class sees it. The base class receives a separately
  /// upcast pointer from the constructor, so Dispose zeroes this one and then hands off to the
  /// base.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// cMemoryOwn decides whether Dispose deletes the native object. The flag is stored by the base
  /// class, and wrappers made for borrowed pointers pass false.
  /// </summary>
  internal ms_taxonomyrules(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_taxonomyrules_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  /// <summary>
  /// Null maps to a zero handle, so passing null to a method that takes another ms_taxonomyrules
  /// hands the native side a null pointer instead of throwing here.
  /// </summary>
  internal static HandleRef getCPtr(ms_taxonomyrules obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Transfers ownership of the native object to the caller. It throws ApplicationException when
  /// this wrapper does not own the object. Otherwise it clears the flag, so the following Dispose
  /// only zeroes the handle without deleting, and returns the pointer. Null yields a zero handle.
  /// </summary>
  internal static HandleRef swigRelease(ms_taxonomyrules obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      // Captured before Dispose, because Dispose replaces swigCPtr with a zero handle.
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  protected override void Dispose(bool disposing) {
    // Locking on the instance keeps two concurrent Dispose calls from both seeing a live handle
    // and both deleting it.
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          // The flag is cleared before the delete and the handle is zeroed after it, so a repeated
          // Dispose finds a zero handle and deletes nothing at this level. Because swigCMemOwn is
          // inherited, the cleared flag is the same field the base class holds.
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_taxonomyrules(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Runs on every Dispose, including repeats and calls where the handle was already zero.
      base.Dispose(disposing);
    }
  }

  /// <summary>
  /// Creates a fresh native object owned by this wrapper, so Dispose will delete it.
  /// </summary>
  public ms_taxonomyrules() : this(msparserPINVOKE.new_ms_taxonomyrules__SWIG_0(), true) {
  }

  /// <summary>
  /// Copies src natively; a null src sends a zero pointer. An error recorded by the native side
  /// during the copy is rethrown here as a managed exception before the new object is handed back.
  /// </summary>
  public ms_taxonomyrules(ms_taxonomyrules src) : this(msparserPINVOKE.new_ms_taxonomyrules__SWIG_1(ms_taxonomyrules.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_taxonomyrules_defaultValues(swigCPtr);
  }

  /// <summary>
  /// Unlike the copy constructor, no pending native exception is checked after this call.
  /// </summary>
  public void copyFrom(ms_taxonomyrules right) {
    msparserPINVOKE.ms_taxonomyrules_copyFrom(swigCPtr, ms_taxonomyrules.getCPtr(right));
  }

  public bool isSectionAvailable() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isSectionAvailable(swigCPtr);
    return ret;
  }

  public void setSectionAvailable(bool value) {
    msparserPINVOKE.ms_taxonomyrules_setSectionAvailable(swigCPtr, value);
  }

  public bool isEnabled() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isEnabled(swigCPtr);
    return ret;
  }

  public void setEnabled(bool flag) {
    msparserPINVOKE.ms_taxonomyrules_setEnabled(swigCPtr, flag);
  }

  public string getIdentifier() {
    string ret = msparserPINVOKE.ms_taxonomyrules_getIdentifier(swigCPtr);
    return ret;
  }

  public void setIdentifier(string str) {
    msparserPINVOKE.ms_taxonomyrules_setIdentifier(swigCPtr, str);
  }

  public int getErrorLevel() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getErrorLevel(swigCPtr);
    return ret;
  }

  public void setErrorLevel(int value) {
    msparserPINVOKE.ms_taxonomyrules_setErrorLevel(swigCPtr, value);
  }

  public bool isFromRefFile() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isFromRefFile(swigCPtr);
    return ret;
  }

  public void setFromRefFile(bool flag) {
    msparserPINVOKE.ms_taxonomyrules_setFromRefFile(swigCPtr, flag);
  }

  public bool isConcatRefFileLines() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isConcatRefFileLines(swigCPtr);
    return ret;
  }

  public void setConcatRefFileLines(bool flag) {
    msparserPINVOKE.ms_taxonomyrules_setConcatRefFileLines(swigCPtr, flag);
  }

  public char getDescriptionLineSep() {
    char ret = msparserPINVOKE.ms_taxonomyrules_getDescriptionLineSep(swigCPtr);
    return ret;
  }

  public void setDescriptionLineSep(char value) {
    msparserPINVOKE.ms_taxonomyrules_setDescriptionLineSep(swigCPtr, value);
  }

  public int getNumberOfNoBreakDescLineIf() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfNoBreakDescLineIf(swigCPtr);
    return ret;
  }

  /// <summary>
  /// The index is passed through unchecked; nothing on the managed side compares it with
  /// getNumberOfNoBreakDescLineIf.
  /// </summary>
  public string getNoBreakDescLineIf(int index) {
    string ret = msparserPINVOKE.ms_taxonomyrules_getNoBreakDescLineIf(swigCPtr, index);
    return ret;
  }

  public void clearNoBreakDescLineIf() {
    msparserPINVOKE.ms_taxonomyrules_clearNoBreakDescLineIf(swigCPtr);
  }

  public void appendNoBreakDescLineIf(string str) {
    msparserPINVOKE.ms_taxonomyrules_appendNoBreakDescLineIf(swigCPtr, str);
  }

  public int getNumberOfSpeciesFiles() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfSpeciesFiles(swigCPtr);
    return ret;
  }

  public ms_taxspeciesfiles getSpeciesFile(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getSpeciesFile(swigCPtr, index);
    // A zero pointer becomes null. Otherwise the wrapper is created with ownership false, so
    // disposing it never deletes the native entry. Its handle references only the new wrapper, so
    // it does not keep this rules object alive.
    ms_taxspeciesfiles ret = (cPtr == IntPtr.Zero) ? null : new ms_taxspeciesfiles(cPtr, false);
    return ret;
  }

  public void clearSpeciesFiles() {
    msparserPINVOKE.ms_taxonomyrules_clearSpeciesFiles(swigCPtr);
  }

  /// <summary>
  /// Only the item's pointer is passed; a null item sends a zero pointer.
  /// </summary>
  public void appendSpeciesFile(ms_taxspeciesfiles item) {
    msparserPINVOKE.ms_taxonomyrules_appendSpeciesFile(swigCPtr, ms_taxspeciesfiles.getCPtr(item));
  }

  public int getNumberOfStrFiles() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfStrFiles(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Returns the same wrapper type as getSpeciesFile but reads the separate list counted by
  /// getNumberOfStrFiles.
  /// </summary>
  public ms_taxspeciesfiles getStrFile(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getStrFile(swigCPtr, index);
    ms_taxspeciesfiles ret = (cPtr == IntPtr.Zero) ? null : new ms_taxspeciesfiles(cPtr, false);
    return ret;
  }

  public void clearStrFiles() {
    msparserPINVOKE.ms_taxonomyrules_clearStrFiles(swigCPtr);
  }

  public void appendStrFile(ms_taxspeciesfiles item) {
    msparserPINVOKE.ms_taxonomyrules_appendStrFile(swigCPtr, ms_taxspeciesfiles.getCPtr(item));
  }

  public ms_parserule_plus getStrRule() {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getStrRule(swigCPtr);
    // The rule wrapper is borrowed (ownership false), exactly as with the file getters.
    ms_parserule_plus ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule_plus(cPtr, false);
    return ret;
  }

  public void setStrRule(ms_parserule_plus src) {
    // Only the pointer of src crosses; a null src passes a zero pointer.
    msparserPINVOKE.ms_taxonomyrules_setStrRule(swigCPtr, ms_parserule_plus.getCPtr(src));
  }

  public int getNumberOfNodesFiles() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfNodesFiles(swigCPtr);
    return ret;
  }

  public ms_taxnodesfiles getNodesFile(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getNodesFile(swigCPtr, index);
    ms_taxnodesfiles ret = (cPtr == IntPtr.Zero) ? null : new ms_taxnodesfiles(cPtr, false);
    return ret;
  }

  public void clearNodesFiles() {
    msparserPINVOKE.ms_taxonomyrules_clearNodesFiles(swigCPtr);
  }

  public void appendNodesFile(ms_taxnodesfiles item) {
    msparserPINVOKE.ms_taxonomyrules_appendNodesFile(swigCPtr, ms_taxnodesfiles.getCPtr(item));
  }

  public int getNumberOfGencodeFiles() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfGencodeFiles(swigCPtr);
    return ret;
  }

  /// <summary>
  /// Uses the same ms_taxnodesfiles type as getNodesFile but a separate list counted by
  /// getNumberOfGencodeFiles.
  /// </summary>
  public ms_taxnodesfiles getGencodeFile(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getGencodeFile(swigCPtr, index);
    ms_taxnodesfiles ret = (cPtr == IntPtr.Zero) ? null : new ms_taxnodesfiles(cPtr, false);
    return ret;
  }

  public void clearGencodeFiles() {
    msparserPINVOKE.ms_taxonomyrules_clearGencodeFiles(swigCPtr);
  }

  public void appendGencodeFile(ms_taxnodesfiles item) {
    msparserPINVOKE.ms_taxonomyrules_appendGencodeFile(swigCPtr, ms_taxnodesfiles.getCPtr(item));
  }

  public ms_parserule_plus getDefaultRule() {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getDefaultRule(swigCPtr);
    ms_parserule_plus ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule_plus(cPtr, false);
    return ret;
  }

  public void setDefaultRule(ms_parserule_plus src) {
    msparserPINVOKE.ms_taxonomyrules_setDefaultRule(swigCPtr, ms_parserule_plus.getCPtr(src));
  }

  public int getNumberOfPrefixRemoves() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfPrefixRemoves(swigCPtr);
    return ret;
  }

  public string getPrefixRemove(int index) {
    string ret = msparserPINVOKE.ms_taxonomyrules_getPrefixRemove(swigCPtr, index);
    return ret;
  }

  public void clearPrefixRemoves() {
    msparserPINVOKE.ms_taxonomyrules_clearPrefixRemoves(swigCPtr);
  }

  public void appendPrefixRemove(string item) {
    msparserPINVOKE.ms_taxonomyrules_appendPrefixRemove(swigCPtr, item);
  }

  public int getNumberOfSuffixRemoves() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfSuffixRemoves(swigCPtr);
    return ret;
  }

  public string getSuffixRemove(int index) {
    string ret = msparserPINVOKE.ms_taxonomyrules_getSuffixRemove(swigCPtr, index);
    return ret;
  }

  public void clearSuffixRemoves() {
    msparserPINVOKE.ms_taxonomyrules_clearSuffixRemoves(swigCPtr);
  }

  public void appendSuffixRemove(string item) {
    msparserPINVOKE.ms_taxonomyrules_appendSuffixRemove(swigCPtr, item);
  }

  public ms_parserule getSrcDatabaseRule() {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getSrcDatabaseRule(swigCPtr);
    // This getter and the other single-rule getters other than getStrRule and getDefaultRule
    // return a plain ms_parserule, while the per-database rule list holds ms_parserule_plus
    // entries.
    ms_parserule ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule(cPtr, false);
    return ret;
  }

  public void setSrcDatabaseRule(ms_parserule src) {
    msparserPINVOKE.ms_taxonomyrules_setSrcDatabaseRule(swigCPtr, ms_parserule.getCPtr(src));
  }

  public int getNumberOfPerDbSrcRules() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getNumberOfPerDbSrcRules(swigCPtr);
    return ret;
  }

  public ms_parserule_plus getPerDbSrcRule(int index) {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getPerDbSrcRule(swigCPtr, index);
    ms_parserule_plus ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule_plus(cPtr, false);
    return ret;
  }

  public void clearPerDbSrcRules() {
    msparserPINVOKE.ms_taxonomyrules_clearPerDbSrcRules(swigCPtr);
  }

  public void appendPerDbSrcRule(ms_parserule_plus item) {
    msparserPINVOKE.ms_taxonomyrules_appendPerDbSrcRule(swigCPtr, ms_parserule_plus.getCPtr(item));
  }

  public ms_parserule getDoThisRuleFirst() {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getDoThisRuleFirst(swigCPtr);
    ms_parserule ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule(cPtr, false);
    return ret;
  }

  public void setDoThisRuleFirst(ms_parserule src) {
    msparserPINVOKE.ms_taxonomyrules_setDoThisRuleFirst(swigCPtr, ms_parserule.getCPtr(src));
  }

  public ms_parserule getAccFromSpeciesLine() {
    IntPtr cPtr = msparserPINVOKE.ms_taxonomyrules_getAccFromSpeciesLine(swigCPtr);
    ms_parserule ret = (cPtr == IntPtr.Zero) ? null : new ms_parserule(cPtr, false);
    return ret;
  }

  public void setAccFromSpeciesLine(ms_parserule src) {
    msparserPINVOKE.ms_taxonomyrules_setAccFromSpeciesLine(swigCPtr, ms_parserule.getCPtr(src));
  }

  public string getQuickRefSearch() {
    string ret = msparserPINVOKE.ms_taxonomyrules_getQuickRefSearch(swigCPtr);
    return ret;
  }

  public void setQuickRefSearch(string str) {
    msparserPINVOKE.ms_taxonomyrules_setQuickRefSearch(swigCPtr, str);
  }

  /// <summary>
  /// getDBLevelTaxId, isDBLevelTaxId and clearDBLevelTaxId each forward separately. The managed
  /// side keeps no record of whether a value was set.
  /// </summary>
  public int getDBLevelTaxId() {
    int ret = msparserPINVOKE.ms_taxonomyrules_getDBLevelTaxId(swigCPtr);
    return ret;
  }

  public void setDBLevelTaxId(int value) {
    msparserPINVOKE.ms_taxonomyrules_setDBLevelTaxId(swigCPtr, value);
  }

  public bool isDBLevelTaxId() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isDBLevelTaxId(swigCPtr);
    return ret;
  }

  public void clearDBLevelTaxId() {
    msparserPINVOKE.ms_taxonomyrules_clearDBLevelTaxId(swigCPtr);
  }

  public bool isMitochondrialTranslation() {
    bool ret = msparserPINVOKE.ms_taxonomyrules_isMitochondrialTranslation(swigCPtr);
    return ret;
  }

  public void setMitochondrialTranslation(bool flag) {
    msparserPINVOKE.ms_taxonomyrules_setMitochondrialTranslation(swigCPtr, flag);
  }

  public string getSpeciesFormatRegex(TAX_SPECIES_FORMAT format) {
    // The enum is passed as its underlying int value.
    string ret = msparserPINVOKE.ms_taxonomyrules_getSpeciesFormatRegex(swigCPtr, (int)format);
    return ret;
  }

  public void setSpeciesFormatRegex(TAX_SPECIES_FORMAT format, string regex) {
    msparserPINVOKE.ms_taxonomyrules_setSpeciesFormatRegex(swigCPtr, (int)format, regex);
    // Among the setters here, only this one checks for a pending native exception afterwards. An
    // error raised while storing the regex therefore surfaces as a thrown exception.
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

}

}

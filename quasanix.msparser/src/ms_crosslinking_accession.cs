/*
 * Wraps a native accession record with two optional string fields, a database name and a value,
 * plus the schema validation calls inherited from ms_xml_IValidatable. Each field has have, get,
 * set and drop calls and a call naming its schema type, all forwarded to msparserPINVOKE. As with
 * ms_cronoptions, the object is reached through its own pointer and an upcast pointer in the base,
 * and the derived Dispose deletes it once before the base clears its handle.
 */
namespace quasanix.msparser {
  using System;
  using System.Runtime.InteropServices;

public class ms_crosslinking_accession : ms_xml_IValidatable {
  private HandleRef swigCPtr;

  /// <summary>
  /// The base receives the upcast pointer and the ownership flag, so the flag is shared with
  /// ms_xml_IValidatable.
  /// </summary>
  internal ms_crosslinking_accession(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_crosslinking_accession_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_crosslinking_accession obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_crosslinking_accession obj) {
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
  /// Clears the shared flag before base.Dispose runs, so the base only zeroes its handle instead of
  /// deleting the object again.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if (swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_crosslinking_accession(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      base.Dispose(disposing);
    }
  }

  public ms_crosslinking_accession() : this(msparserPINVOKE.new_ms_crosslinking_accession__SWIG_0(), true) {
  }

  public ms_crosslinking_accession(ms_crosslinking_accession src) : this(msparserPINVOKE.new_ms_crosslinking_accession__SWIG_1(ms_crosslinking_accession.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public void defaultValues() {
    msparserPINVOKE.ms_crosslinking_accession_defaultValues(swigCPtr);
  }

  public void copyFrom(ms_crosslinking_accession right) {
    msparserPINVOKE.ms_crosslinking_accession_copyFrom(swigCPtr, ms_crosslinking_accession.getCPtr(right));
  }

  /// <summary>
  /// Overrides route to this class's native entry points, so a caller holding an
  /// ms_xml_IValidatable reference still reaches the accession's own implementation.
  /// </summary>
  public override string getSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_accession_getSchemaType(swigCPtr);
    return ret;
  }

  /// <summary>
  /// A null schema is passed as a zero handle; the result string comes back from native validation
  /// unchanged.
  /// </summary>
  public override string validateShallow(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_accession_validateShallow(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  public override string validateDeep(ms_xml_schema pSchemaFileObj) {
    string ret = msparserPINVOKE.ms_crosslinking_accession_validateDeep(swigCPtr, ms_xml_schema.getCPtr(pSchemaFileObj));
    return ret;
  }

  /// <summary>
  /// Optional field: have, get, set and drop all act on the same native member.
  /// </summary>
  public bool haveDatabaseName() {
    bool ret = msparserPINVOKE.ms_crosslinking_accession_haveDatabaseName(swigCPtr);
    return ret;
  }

  public string getDatabaseName() {
    string ret = msparserPINVOKE.ms_crosslinking_accession_getDatabaseName(swigCPtr);
    return ret;
  }

  public void setDatabaseName(string value) {
    msparserPINVOKE.ms_crosslinking_accession_setDatabaseName(swigCPtr, value);
  }

  public void dropDatabaseName() {
    msparserPINVOKE.ms_crosslinking_accession_dropDatabaseName(swigCPtr);
  }

  /// <summary>
  /// Returns the name of the field's schema type, not the field's value.
  /// </summary>
  public string getDatabaseNameSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_accession_getDatabaseNameSchemaType(swigCPtr);
    return ret;
  }

  public bool haveValue() {
    bool ret = msparserPINVOKE.ms_crosslinking_accession_haveValue(swigCPtr);
    return ret;
  }

  public string getValue() {
    string ret = msparserPINVOKE.ms_crosslinking_accession_getValue(swigCPtr);
    return ret;
  }

  public void setValue(string value) {
    msparserPINVOKE.ms_crosslinking_accession_setValue(swigCPtr, value);
  }

  public void dropValue() {
    msparserPINVOKE.ms_crosslinking_accession_dropValue(swigCPtr);
  }

  public string getValueSchemaType() {
    string ret = msparserPINVOKE.ms_crosslinking_accession_getValueSchemaType(swigCPtr);
    return ret;
  }

}

}

/*
 * Wraps a native mass table that derives from the ms_errors wrapper and holds residue masses,
 * terminal deltas, neutral losses and element masses. An instance can be built empty or copied
 * from another instance. It can also be derived from a ms_umod_configfile, with or without a
 * ms_quant_component, or tied to a file name with optional connection settings. Getters take a
 * MASS_TYPE, passed as int, to choose which stored value is returned. Setters mostly take a
 * massMono and a massAve value together. Disposal first deletes the object through this class's
 * own handle and then lets the ms_errors base run its own Dispose.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

public class ms_masses : ms_errors {
  /// <summary>
  /// This class's own handle to the native object. The base receives the pointer after it has been
  /// converted by ms_masses_SWIGUpcast, so the two handles need not hold the same address.
  /// </summary>
  private HandleRef swigCPtr;

  /// <summary>
  /// swigCMemOwn is inherited from the base, which also receives cMemoryOwn, so one flag records
  /// ownership for both handles.
  /// </summary>
  internal ms_masses(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_masses_SWIGUpcast(cPtr), cMemoryOwn) {
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_masses obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  /// <summary>
  /// Follows the same handover pattern but returns this class's handle, not the upcast one. The
  /// inherited flag is cleared first so that Dispose does not delete the object being handed over.
  /// </summary>
  internal static HandleRef swigRelease(ms_masses obj) {
    if (obj == null)
      return new HandleRef(null, IntPtr.Zero);
    
    if (!obj.swigCMemOwn)
      throw new ApplicationException("Cannot release ownership as memory is not owned");
    
    HandleRef ptr = obj.swigCPtr;
    obj.swigCMemOwn = false;
    obj.Dispose();
    return ptr;
  }

  /// <summary>
  /// Runs before the base Dispose. The inherited swigCMemOwn is cleared before delete_ms_masses, so
  /// when the base runs it finds the flag already false.
  /// </summary>
  protected override void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          msparserPINVOKE.delete_ms_masses(swigCPtr);
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
      // Called on every Dispose, even when this handle was already zero, and still inside the same
      // lock.
      base.Dispose(disposing);
    }
  }

  public ms_masses() : this(msparserPINVOKE.new_ms_masses__SWIG_0(), true) {
  }

  public ms_masses(ms_masses src) : this(msparserPINVOKE.new_ms_masses__SWIG_1(ms_masses.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The constructors that take a ms_umod_configfile rethrow any pending native error. As with the
  /// copy constructor, the wrapper already owns the result pointer by then.
  /// </summary>
  public ms_masses(ms_umod_configfile src, bool addMissingResidueMasses) : this(msparserPINVOKE.new_ms_masses__SWIG_2(ms_umod_configfile.getCPtr(src), addMissingResidueMasses), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  public ms_masses(ms_umod_configfile src) : this(msparserPINVOKE.new_ms_masses__SWIG_3(ms_umod_configfile.getCPtr(src)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// quantComp is passed alongside the umod file; a null quantComp is passed on as a zero pointer.
  /// </summary>
  public ms_masses(ms_umod_configfile src, ms_quant_component quantComp) : this(msparserPINVOKE.new_ms_masses__SWIG_4(ms_umod_configfile.getCPtr(src), ms_quant_component.getCPtr(quantComp)), true) {
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Passes filename and cs to the native factory. No pending-exception check follows, unlike the
  /// constructors that take a ms_umod_configfile.
  /// </summary>
  public ms_masses(string filename, ms_connection_settings cs) : this(msparserPINVOKE.new_ms_masses__SWIG_5(filename, ms_connection_settings.getCPtr(cs)), true) {
  }

  public ms_masses(string filename) : this(msparserPINVOKE.new_ms_masses__SWIG_6(filename), true) {
  }

  /// <summary>
  /// The overload without useDefaultResidueMasses calls a separate entry point, so the value it
  /// uses is chosen on the native side.
  /// </summary>
  public void defaultValues(bool useDefaultResidueMasses) {
    msparserPINVOKE.ms_masses_defaultValues__SWIG_0(swigCPtr, useDefaultResidueMasses);
  }

  public void defaultValues() {
    msparserPINVOKE.ms_masses_defaultValues__SWIG_1(swigCPtr);
  }

  /// <summary>
  /// Each copyFrom overload replaces this object's state in place. Unlike the constructors that
  /// take the same sources, none of them checks for a pending native error.
  /// </summary>
  public void copyFrom(ms_masses right) {
    msparserPINVOKE.ms_masses_copyFrom__SWIG_0(swigCPtr, ms_masses.getCPtr(right));
  }

  public void copyFrom(ms_umod_configfile right, bool addMissingResidueMasses) {
    msparserPINVOKE.ms_masses_copyFrom__SWIG_1(swigCPtr, ms_umod_configfile.getCPtr(right), addMissingResidueMasses);
  }

  public void copyFrom(ms_umod_configfile right) {
    msparserPINVOKE.ms_masses_copyFrom__SWIG_2(swigCPtr, ms_umod_configfile.getCPtr(right));
  }

  /// <summary>
  /// Returns a newly wrapped ms_modvector that owns its pointer, so disposing it deletes the
  /// returned vector. err is handed to the native call, and no pending exception is checked.
  /// </summary>
  public ms_modvector applyFixedMods(ms_modvector mods, ms_errs err) {
    ms_modvector ret = new ms_modvector(msparserPINVOKE.ms_masses_applyFixedMods(swigCPtr, ms_modvector.getCPtr(mods), ms_errs.getCPtr(err)), true);
    return ret;
  }

  public void applyIsotopes(ms_umod_configfile umodFile, ms_quant_component quantComp) {
    msparserPINVOKE.ms_masses_applyIsotopes(swigCPtr, ms_umod_configfile.getCPtr(umodFile), ms_quant_component.getCPtr(quantComp));
  }

  /// <summary>
  /// Compares against other for the single MASS_TYPE given, and rethrows any native error after the
  /// call.
  /// </summary>
  public bool isSame(ms_masses other, MASS_TYPE massType) {
    bool ret = msparserPINVOKE.ms_masses_isSame(swigCPtr, ms_masses.getCPtr(other), (int)massType);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public string getFileName() {
    string ret = msparserPINVOKE.ms_masses_getFileName(swigCPtr);
    return ret;
  }

  public void setFileName(string name) {
    msparserPINVOKE.ms_masses_setFileName(swigCPtr, name);
  }

  public void setConnectionSettings(ms_connection_settings cs) {
    msparserPINVOKE.ms_masses_setConnectionSettings(swigCPtr, ms_connection_settings.getCPtr(cs));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// Each call wraps the returned pointer with ownership true, so every returned
  /// ms_connection_settings deletes its own native object when disposed and should be disposed by
  /// the caller.
  /// </summary>
  public ms_connection_settings getConnectionSettings() {
    ms_connection_settings ret = new ms_connection_settings(msparserPINVOKE.ms_masses_getConnectionSettings(swigCPtr), true);
    return ret;
  }

  public void read_file() {
    msparserPINVOKE.ms_masses_read_file(swigCPtr);
  }

  public void save_file() {
    msparserPINVOKE.ms_masses_save_file(swigCPtr);
  }

  /// <summary>
  /// The string comes back through OUTPUT, and a native error recorded during the call is rethrown
  /// afterwards.
  /// </summary>
  public void saveToString(out string OUTPUT) {
    msparserPINVOKE.ms_masses_saveToString(swigCPtr, out OUTPUT);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// The residue is passed as a char, and the MASS_TYPE cast to int selects which stored value is
  /// returned.
  /// </summary>
  public double getResidueMass(MASS_TYPE massType, char residue) {
    double ret = msparserPINVOKE.ms_masses_getResidueMass(swigCPtr, (int)massType, residue);
    return ret;
  }

  /// <summary>
  /// Sets both values for one residue in a single call; this wrapper offers no way to set them
  /// separately.
  /// </summary>
  public void setResidueMasses(char residue, double massMono, double massAve) {
    msparserPINVOKE.ms_masses_setResidueMasses(swigCPtr, residue, massMono, massAve);
  }

  /// <summary>
  /// N-terminal values come from three separate reads: getNtermDelta, getNterminalMass and
  /// getNtermNeutralLoss, each for one MASS_TYPE. The setters below write deltas and neutral
  /// losses, not the terminal mass itself.
  /// </summary>
  public double getNtermDelta(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getNtermDelta(swigCPtr, (int)massType);
    return ret;
  }

  public double getNterminalMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getNterminalMass(swigCPtr, (int)massType);
    return ret;
  }

  public double getNtermNeutralLoss(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getNtermNeutralLoss(swigCPtr, (int)massType);
    return ret;
  }

  /// <summary>
  /// The three-argument and two-argument overloads call separate entry points that receive only the
  /// values given. What the omitted neutral losses become is decided on the native side.
  /// </summary>
  public void setNtermModification(double monoDelta, double aveDelta, double monoNeutralLoss, double aveNeutralLoss) {
    msparserPINVOKE.ms_masses_setNtermModification__SWIG_0(swigCPtr, monoDelta, aveDelta, monoNeutralLoss, aveNeutralLoss);
  }

  public void setNtermModification(double monoDelta, double aveDelta, double monoNeutralLoss) {
    msparserPINVOKE.ms_masses_setNtermModification__SWIG_1(swigCPtr, monoDelta, aveDelta, monoNeutralLoss);
  }

  public void setNtermModification(double monoDelta, double aveDelta) {
    msparserPINVOKE.ms_masses_setNtermModification__SWIG_2(swigCPtr, monoDelta, aveDelta);
  }

  /// <summary>
  /// The C-terminal accessors mirror the N-terminal ones one for one.
  /// </summary>
  public double getCtermDelta(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getCtermDelta(swigCPtr, (int)massType);
    return ret;
  }

  public double getCterminalMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getCterminalMass(swigCPtr, (int)massType);
    return ret;
  }

  public double getCtermNeutralLoss(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getCtermNeutralLoss(swigCPtr, (int)massType);
    return ret;
  }

  /// <summary>
  /// Uses the same overload pattern as setNtermModification: four, three or two values, each set
  /// through its own entry point.
  /// </summary>
  public void setCtermModification(double monoDelta, double aveDelta, double monoNeutralLoss, double aveNeutralLoss) {
    msparserPINVOKE.ms_masses_setCtermModification__SWIG_0(swigCPtr, monoDelta, aveDelta, monoNeutralLoss, aveNeutralLoss);
  }

  public void setCtermModification(double monoDelta, double aveDelta, double monoNeutralLoss) {
    msparserPINVOKE.ms_masses_setCtermModification__SWIG_1(swigCPtr, monoDelta, aveDelta, monoNeutralLoss);
  }

  public void setCtermModification(double monoDelta, double aveDelta) {
    msparserPINVOKE.ms_masses_setCtermModification__SWIG_2(swigCPtr, monoDelta, aveDelta);
  }

  /// <summary>
  /// A separate per-residue read from getResidueMass, taking the same MASS_TYPE and residue char.
  /// </summary>
  public double getFragResidueMass(MASS_TYPE massType, char residue) {
    double ret = msparserPINVOKE.ms_masses_getFragResidueMass(swigCPtr, (int)massType, residue);
    return ret;
  }

  public bool isResidueModified(char residue) {
    bool ret = msparserPINVOKE.ms_masses_isResidueModified(swigCPtr, residue);
    return ret;
  }

  /// <summary>
  /// residues is passed as one string together with the four values, rather than one call per
  /// residue.
  /// </summary>
  public void setResidueModification(double monoDelta, double aveDelta, double monoNeutralLoss, double aveNeutralLoss, string residues) {
    msparserPINVOKE.ms_masses_setResidueModification(swigCPtr, monoDelta, aveDelta, monoNeutralLoss, aveNeutralLoss, residues);
  }

  /// <summary>
  /// Hydrogen, carbon, nitrogen and oxygen follow one pattern: each is read for one MASS_TYPE and
  /// written as a massMono and massAve pair.
  /// </summary>
  public double getHydrogenMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getHydrogenMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setHydrogenMass(double massMono, double massAve) {
    msparserPINVOKE.ms_masses_setHydrogenMass(swigCPtr, massMono, massAve);
  }

  public double getCarbonMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getCarbonMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setCarbonMass(double massMono, double massAve) {
    msparserPINVOKE.ms_masses_setCarbonMass(swigCPtr, massMono, massAve);
  }

  public double getNitrogenMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getNitrogenMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setNitrogenMass(double massMono, double massAve) {
    msparserPINVOKE.ms_masses_setNitrogenMass(swigCPtr, massMono, massAve);
  }

  public double getOxygenMass(MASS_TYPE massType) {
    double ret = msparserPINVOKE.ms_masses_getOxygenMass(swigCPtr, (int)massType);
    return ret;
  }

  public void setOxygenMass(double massMono, double massAve) {
    msparserPINVOKE.ms_masses_setOxygenMass(swigCPtr, massMono, massAve);
  }

  /// <summary>
  /// Unlike the other element masses, the electron mass is a single value with no MASS_TYPE.
  /// </summary>
  public double getElectronMass() {
    double ret = msparserPINVOKE.ms_masses_getElectronMass(swigCPtr);
    return ret;
  }

  public void setElectronMass(double mass) {
    msparserPINVOKE.ms_masses_setElectronMass(swigCPtr, mass);
  }

  /// <summary>
  /// Passes seven raw double pointers straight through getCPtr; a null wrapper becomes a zero
  /// pointer for that slot.
  /// </summary>
  public void setStorage(SWIGTYPE_p_double res_mono, SWIGTYPE_p_double res_ave, SWIGTYPE_p_double hydrogen, SWIGTYPE_p_double carbon, SWIGTYPE_p_double nitrogen, SWIGTYPE_p_double oxygen, SWIGTYPE_p_double electron) {
    msparserPINVOKE.ms_masses_setStorage(swigCPtr, SWIGTYPE_p_double.getCPtr(res_mono), SWIGTYPE_p_double.getCPtr(res_ave), SWIGTYPE_p_double.getCPtr(hydrogen), SWIGTYPE_p_double.getCPtr(carbon), SWIGTYPE_p_double.getCPtr(nitrogen), SWIGTYPE_p_double.getCPtr(oxygen), SWIGTYPE_p_double.getCPtr(electron));
  }

  /// <summary>
  /// Takes the same seven pointers as setStorage; a second overload leaves out
  /// useDefaultResidueMasses.
  /// </summary>
  public void defaultMasses(SWIGTYPE_p_double res_mono, SWIGTYPE_p_double res_ave, SWIGTYPE_p_double hydrogen, SWIGTYPE_p_double carbon, SWIGTYPE_p_double nitrogen, SWIGTYPE_p_double oxygen, SWIGTYPE_p_double electron, bool useDefaultResidueMasses) {
    msparserPINVOKE.ms_masses_defaultMasses__SWIG_0(swigCPtr, SWIGTYPE_p_double.getCPtr(res_mono), SWIGTYPE_p_double.getCPtr(res_ave), SWIGTYPE_p_double.getCPtr(hydrogen), SWIGTYPE_p_double.getCPtr(carbon), SWIGTYPE_p_double.getCPtr(nitrogen), SWIGTYPE_p_double.getCPtr(oxygen), SWIGTYPE_p_double.getCPtr(electron), useDefaultResidueMasses);
  }

  public void defaultMasses(SWIGTYPE_p_double res_mono, SWIGTYPE_p_double res_ave, SWIGTYPE_p_double hydrogen, SWIGTYPE_p_double carbon, SWIGTYPE_p_double nitrogen, SWIGTYPE_p_double oxygen, SWIGTYPE_p_double electron) {
    msparserPINVOKE.ms_masses_defaultMasses__SWIG_1(swigCPtr, SWIGTYPE_p_double.getCPtr(res_mono), SWIGTYPE_p_double.getCPtr(res_ave), SWIGTYPE_p_double.getCPtr(hydrogen), SWIGTYPE_p_double.getCPtr(carbon), SWIGTYPE_p_double.getCPtr(nitrogen), SWIGTYPE_p_double.getCPtr(oxygen), SWIGTYPE_p_double.getCPtr(electron));
  }

}

}

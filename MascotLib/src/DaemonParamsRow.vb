''' <summary>
''' One stored search parameter set. Most setters follow the same pattern: keep the value in the
''' backing field, register a DaemonDataField under a column key with a type tag, and set Dirty. The
''' numeric properties pass eSingle or eInteger to match their backing type, the strings pass
''' eString, and last_modified passes eDate. Keep the tag in step with the backing type when
''' adding a property.
''' </summary>
Public Class DaemonParamsRow
    Inherits MascotDataAccess.DaemonDataRecord

    ''' <summary>
    ''' Each backing field starts as Nothing and changes only through its property setter, so a new
    ''' row reads Nothing from every property until one is assigned. Within this class Dirty is only
    ''' ever set to True, never back to False. Code that loads values through these setters must
    ''' clear Dirty after the last assignment, as the file table does for its rows by placing Dirty
    ''' = False last.
    ''' </summary>
    Dim m_parameter_set_label As String = Nothing
    ''' <summary>
    ''' String fields keep the value exactly as given. Nothing and an empty string stay distinct
    ''' here, and no setter trims, limits length or checks content before registering the field.
    ''' </summary>
    Dim m_COM As String = Nothing
    ''' <summary>
    ''' Nothing in a nullable numeric stands for unset. Assigning Nothing still registers a field
    ''' holding Nothing and marks the row dirty.
    ''' </summary>
    Dim m_SEG As Nullable(Of Single) = Nothing
    ''' <summary>
    ''' Single keeps about seven significant digits, so a tolerance of 0.1 is held as the nearest
    ''' Single, about 0.100000001, not as an exact decimal.
    ''' </summary>
    Dim m_TOL As Nullable(Of Single) = Nothing
    ''' <summary>
    ''' TOLU and ITOLU are separate string properties from TOL and ITOL. No setter here reads one
    ''' when another is set, so TOL can be stored with TOLU left Nothing.
    ''' </summary>
    Dim m_TOLU As String = Nothing
    Dim m_ITOL As Nullable(Of Single) = Nothing
    Dim m_ITOLU As String = Nothing
    ''' <summary>
    ''' PFA, REPORT and PEP_ISOTOPE_ERROR are the integer parameters. Only they are tagged eInteger.
    ''' </summary>
    Dim m_PFA As Nullable(Of Integer) = Nothing
    Dim m_DB As String = Nothing
    Dim m_MODS As String = Nothing
    Dim m_MASS As String = Nothing
    Dim m_CLE As String = Nothing
    Dim m_SEARCH As String = Nothing
    Dim m_USERNAME As String = Nothing
    Dim m_USEREMAIL As String = Nothing
    Dim m_CHARGE As String = Nothing
    ''' <summary>
    ''' Like PFA and PEP_ISOTOPE_ERROR, REPORT is limited to Integer's range, -2,147,483,648 to
    ''' 2,147,483,647. A caller converting a larger Long with CInt gets OverflowException before the
    ''' setter runs, so no out-of-range value reaches the field.
    ''' </summary>
    Dim m_REPORT As Nullable(Of Integer) = Nothing
    Dim m_OVERVIEW As String = Nothing
    Dim m_FORMAT As String = Nothing
    Dim m_IT_MODS As String = Nothing
    ''' <summary>
    ''' Single stores whole numbers exactly only up to 16,777,216. For example, assigning 16,777,217
    ''' to PRECURSOR stores 16,777,216, and the registered field carries that rounded value.
    ''' </summary>
    Dim m_PRECURSOR As Nullable(Of Single) = Nothing
    Dim m_TAXONOMY As String = Nothing
    Dim m_REPTYPE As String = Nothing
    Dim m_ICAT As String = Nothing               ' Will possibly become deprecated
    ''' <summary>
    ''' INSTRUMENT, QUANTITATION and CROSSLINKING are plain strings registered with eString. None of
    ''' their setters compare the value against any list, so any text, including Nothing, is
    ''' accepted and marks the row dirty.
    ''' </summary>
    Dim m_INSTRUMENT As String = Nothing
    Dim m_QUANTITATION As String = Nothing
    Dim m_CROSSLINKING As String = Nothing
    ''' <summary>
    ''' Zero is a real value here, distinct from Nothing: a row with PEP_ISOTOPE_ERROR = 0 has
    ''' HasValue True. Negative numbers are accepted as given, since the setter does no range check.
    ''' </summary>
    Dim m_PEP_ISOTOPE_ERROR As Nullable(Of Integer) = Nothing
    Dim m_DECOY As String = Nothing
    Dim m_ERRORTOLERANT As String = Nothing
    ''' <summary>
    ''' Kept as text, so nothing in this class checks that the value is a number or a sensible
    ''' percentage.
    ''' </summary>
    Dim m_TARGET_FDR_PERCENT As String = Nothing
    Dim m_msm_user_name As String = Nothing
    Dim m_msm_group_name As String = Nothing
    Dim m_mascot_server As String = Nothing
    ''' <summary>
    ''' Nothing in this class stamps the current time, so last_modified stays Nothing unless a
    ''' caller assigns it.
    ''' </summary>
    Dim m_last_modified As Nullable(Of Date) = Nothing
    Dim m_ET_CLASSIFICATIONS As String = Nothing
    Dim m_PERCOLATE As String = Nothing ' This parameter is new to 2.2.10
    Dim m_ML_ADAPTER_PARAM As String = Nothing

    ''' <summary>
    ''' Renaming a property leaves the key string in its setter unchanged. A rename must also update
    ''' the literal passed to MyBase.Field if the stored key is meant to follow it.
    ''' </summary>
    Public Property parameter_set_label() As String
        Get
            ' Getters return the backing field, never the DaemonDataField handed to MyBase.Field.
            ' If other code replaces that field entry, this getter still returns the last value
            ' set through the property.
            parameter_set_label = m_parameter_set_label
        End Get
        Set(ByVal value As String)
            m_parameter_set_label = value
            ' This setter passes value itself rather than the backing field, which holds the same
            ' value at this point.
            MyBase.Field("parameter_set_label") = New MascotDataAccess.DaemonDataField(value, MascotDataAccess.eDaemonDataFieldType.eString)
            ' Dirty is set on every assignment, even when the new value equals the old one, so
            ' reassigning the same label still counts the row as changed.
            MyBase.Dirty = True
        End Set
    End Property

    Public Property COM() As String
        Get
            COM = m_COM
        End Get
        Set(ByVal Value As String)
            m_COM = Value
            ' Each set builds a new DaemonDataField from the value just stored and passes it to
            ' MyBase.Field under the same key. After two sets, both the backing field and the last
            ' field passed to the base hold the second value.
            MyBase.Field("COM") = New MascotDataAccess.DaemonDataField(m_COM, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property SEG() As Nullable(Of Single)
        Get
            SEG = m_SEG
        End Get
        Set(ByVal Value As Nullable(Of Single))
            m_SEG = Value
            ' SEG, TOL, ITOL and PRECURSOR are the Single parameters and are tagged eSingle.
            MyBase.Field("SEG") = New MascotDataAccess.DaemonDataField(m_SEG, MascotDataAccess.eDaemonDataFieldType.eSingle)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property TOL() As Nullable(Of Single)
        Get
            TOL = m_TOL
        End Get
        Set(ByVal Value As Nullable(Of Single))
            m_TOL = Value
            MyBase.Field("TOL") = New MascotDataAccess.DaemonDataField(m_TOL, MascotDataAccess.eDaemonDataFieldType.eSingle)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property TOLU() As String
        Get
            TOLU = m_TOLU
        End Get
        Set(ByVal Value As String)
            m_TOLU = Value
            MyBase.Field("TOLU") = New MascotDataAccess.DaemonDataField(m_TOLU, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property ITOL() As Nullable(Of Single)
        Get
            ' Reading ITOL.Value while it is Nothing throws InvalidOperationException. Callers can
            ' test HasValue first, or use GetValueOrDefault, which gives 0 for an unset Single.
            ITOL = m_ITOL
        End Get
        Set(ByVal Value As Nullable(Of Single))
            m_ITOL = Value
            MyBase.Field("ITOL") = New MascotDataAccess.DaemonDataField(m_ITOL, MascotDataAccess.eDaemonDataFieldType.eSingle)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property ITOLU() As String
        Get
            ITOLU = m_ITOLU
        End Get
        Set(ByVal Value As String)
            m_ITOLU = Value
            MyBase.Field("ITOLU") = New MascotDataAccess.DaemonDataField(m_ITOLU, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property PFA() As Nullable(Of Integer)
        Get
            PFA = m_PFA
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_PFA = Value
            MyBase.Field("PFA") = New MascotDataAccess.DaemonDataField(m_PFA, MascotDataAccess.eDaemonDataFieldType.eInteger)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property DB() As String
        Get
            DB = m_DB
        End Get
        Set(ByVal Value As String)
            ' DB and most properties after it register under keys equal to their property names.
            ' Setting one leaves every other field of the row as it was.
            m_DB = Value
            MyBase.Field("DB") = New MascotDataAccess.DaemonDataField(m_DB, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property MODS() As String
        Get
            MODS = m_MODS
        End Get
        Set(ByVal Value As String)
            ' MODS and IT_MODS are separate properties with separate keys. A value set in one is
            ' not copied to or checked against the other.
            m_MODS = Value
            MyBase.Field("MODS") = New MascotDataAccess.DaemonDataField(m_MODS, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property MASS() As String
        Get
            MASS = m_MASS
        End Get
        Set(ByVal Value As String)
            m_MASS = Value
            MyBase.Field("MASS") = New MascotDataAccess.DaemonDataField(m_MASS, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property CLE() As String
        Get
            CLE = m_CLE
        End Get
        Set(ByVal Value As String)
            m_CLE = Value
            MyBase.Field("CLE") = New MascotDataAccess.DaemonDataField(m_CLE, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property SEARCH() As String
        Get
            SEARCH = m_SEARCH
        End Get
        Set(ByVal Value As String)
            m_SEARCH = Value
            MyBase.Field("SEARCH") = New MascotDataAccess.DaemonDataField(m_SEARCH, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property USERNAME() As String
        Get
            USERNAME = m_USERNAME
        End Get
        Set(ByVal Value As String)
            m_USERNAME = Value
            ' USERNAME and msm_user_name are independent. This setter registers only the USERNAME
            ' key, so it does not fill msuser_name, and setting msm_user_name does not fill
            ' USERNAME.
            MyBase.Field("USERNAME") = New MascotDataAccess.DaemonDataField(m_USERNAME, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property USEREMAIL() As String
        Get
            USEREMAIL = m_USEREMAIL
        End Get
        Set(ByVal Value As String)
            m_USEREMAIL = Value
            MyBase.Field("USEREMAIL") = New MascotDataAccess.DaemonDataField(m_USEREMAIL, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property CHARGE() As String
        Get
            CHARGE = m_CHARGE
        End Get
        Set(ByVal Value As String)
            m_CHARGE = Value
            MyBase.Field("CHARGE") = New MascotDataAccess.DaemonDataField(m_CHARGE, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property REPORT() As Nullable(Of Integer)
        Get
            REPORT = m_REPORT
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_REPORT = Value
            MyBase.Field("REPORT") = New MascotDataAccess.DaemonDataField(m_REPORT, MascotDataAccess.eDaemonDataFieldType.eInteger)
            MyBase.Dirty = True
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string, so a value such as "1" and one such as "1.0" are different text here
    ''' even if equal as numbers.
    ''' </summary>
    Public Property TARGET_FDR_PERCENT() As String
        Get
            TARGET_FDR_PERCENT = m_TARGET_FDR_PERCENT
        End Get
        Set(ByVal Value As String)
            m_TARGET_FDR_PERCENT = Value
            MyBase.Field("TARGET_FDR_PERCENT") = New MascotDataAccess.DaemonDataField(m_TARGET_FDR_PERCENT, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property OVERVIEW() As String
        Get
            OVERVIEW = m_OVERVIEW
        End Get
        Set(ByVal Value As String)
            m_OVERVIEW = Value
            MyBase.Field("OVERVIEW") = New MascotDataAccess.DaemonDataField(m_OVERVIEW, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property FORMAT() As String
        Get
            FORMAT = m_FORMAT
        End Get
        Set(ByVal Value As String)
            m_FORMAT = Value
            MyBase.Field("FORMAT") = New MascotDataAccess.DaemonDataField(m_FORMAT, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property IT_MODS() As String
        Get
            IT_MODS = m_IT_MODS
        End Get
        Set(ByVal Value As String)
            m_IT_MODS = Value
            MyBase.Field("IT_MODS") = New MascotDataAccess.DaemonDataField(m_IT_MODS, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property PRECURSOR() As Nullable(Of Single)
        Get
            PRECURSOR = m_PRECURSOR
        End Get
        Set(ByVal Value As Nullable(Of Single))
            m_PRECURSOR = Value
            MyBase.Field("PRECURSOR") = New MascotDataAccess.DaemonDataField(m_PRECURSOR, MascotDataAccess.eDaemonDataFieldType.eSingle)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property TAXONOMY() As String
        Get
            TAXONOMY = m_TAXONOMY
        End Get
        Set(ByVal Value As String)
            m_TAXONOMY = Value
            MyBase.Field("TAXONOMY") = New MascotDataAccess.DaemonDataField(m_TAXONOMY, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property REPTYPE() As String
        Get
            REPTYPE = m_REPTYPE
        End Get
        Set(ByVal Value As String)
            m_REPTYPE = Value
            MyBase.Field("REPTYPE") = New MascotDataAccess.DaemonDataField(m_REPTYPE, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property ICAT() As String
        Get
            ICAT = m_ICAT
        End Get
        Set(ByVal Value As String)
            m_ICAT = Value
            ' ICAT goes through the same path as every other property: the value is stored, a
            ' field is registered and the row is marked dirty. Nothing in this class skips it or
            ' treats it differently.
            MyBase.Field("ICAT") = New MascotDataAccess.DaemonDataField(m_ICAT, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property INSTRUMENT() As String
        Get
            INSTRUMENT = m_INSTRUMENT
        End Get
        Set(ByVal Value As String)
            m_INSTRUMENT = Value
            MyBase.Field("INSTRUMENT") = New MascotDataAccess.DaemonDataField(m_INSTRUMENT, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property QUANTITATION() As String
        Get
            QUANTITATION = m_QUANTITATION
        End Get
        Set(ByVal Value As String)
            m_QUANTITATION = Value
            MyBase.Field("QUANTITATION") = New MascotDataAccess.DaemonDataField(m_QUANTITATION, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property CROSSLINKING() As String
        Get
            CROSSLINKING = m_CROSSLINKING
        End Get
        Set(ByVal Value As String)
            m_CROSSLINKING = Value
            MyBase.Field("CROSSLINKING") = New MascotDataAccess.DaemonDataField(m_CROSSLINKING, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property PEP_ISOTOPE_ERROR() As Nullable(Of Integer)
        Get
            PEP_ISOTOPE_ERROR = m_PEP_ISOTOPE_ERROR
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_PEP_ISOTOPE_ERROR = Value
            MyBase.Field("PEP_ISOTOPE_ERROR") = New MascotDataAccess.DaemonDataField(m_PEP_ISOTOPE_ERROR, MascotDataAccess.eDaemonDataFieldType.eInteger)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property DECOY() As String
        Get
            DECOY = m_DECOY
        End Get
        Set(ByVal Value As String)
            m_DECOY = Value
            ' DECOY and ERRORTOLERANT hold text, not Boolean. Whatever string is passed is
            ' registered as is, so values such as "1" and "true" stay different here.
            MyBase.Field("DECOY") = New MascotDataAccess.DaemonDataField(m_DECOY, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property ERRORTOLERANT() As String
        Get
            ERRORTOLERANT = m_ERRORTOLERANT
        End Get
        Set(ByVal Value As String)
            m_ERRORTOLERANT = Value
            MyBase.Field("ERRORTOLERANT") = New MascotDataAccess.DaemonDataField(m_ERRORTOLERANT, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    ' New Parameter for 2.6.1 - Not Nullable

    Public Property ET_CLASSIFICATIONS() As String
        Get
            ET_CLASSIFICATIONS = m_ET_CLASSIFICATIONS
        End Get
        Set(ByVal Value As String)
            m_ET_CLASSIFICATIONS = Value
            MyBase.Field("ET_CLASSIFICATIONS") = New MascotDataAccess.DaemonDataField(m_ET_CLASSIFICATIONS, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property


    Public Property PERCOLATE() As String
        Get
            PERCOLATE = m_PERCOLATE
        End Get
        Set(ByVal Value As String)
            m_PERCOLATE = Value
            ' PERCOLATE follows the common pattern, keyed under its own name with eString. A new
            ' property like it needs a backing field, a getter returning that field, and a setter
            ' that stores, registers and marks Dirty in this order.
            MyBase.Field("PERCOLATE") = New MascotDataAccess.DaemonDataField(m_PERCOLATE, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property


    Public Property ML_ADAPTER_PARAM() As String
        Get
            ML_ADAPTER_PARAM = m_ML_ADAPTER_PARAM
        End Get
        Set(ByVal Value As String)
            ' No setter requires any other property to be set first. If this is the only property
            ' assigned, the row is dirty with just this one field registered by this class.
            m_ML_ADAPTER_PARAM = Value
            MyBase.Field("ML_ADAPTER_PARAM") = New MascotDataAccess.DaemonDataField(m_ML_ADAPTER_PARAM, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property
    Public Property msm_user_name() As String
        Get
            ' This getter and the next two use Return, while most others assign to the property
            ' name. Both forms return the backing field unchanged.
            Return m_msm_user_name
        End Get
        Set(ByVal Value As String)
            m_msm_user_name = Value
            ' The field key is msuser_name, not the property name. Code that reads or maps this
            ' field by key must use msuser_name.
            MyBase.Field("msuser_name") = New MascotDataAccess.DaemonDataField(m_msm_user_name, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property
    Public Property msm_group_name() As String
        Get
            Return m_msm_group_name
        End Get
        Set(ByVal Value As String)
            m_msm_group_name = Value
            ' The field key is msgroup_name, not the property name. Code that reads or maps this
            ' field by key must use msgroup_name.
            MyBase.Field("msgroup_name") = New MascotDataAccess.DaemonDataField(m_msm_group_name, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    ' New Parameter for 2.6.1
    Public Property mascot_server() As String
        Get
            Return m_mascot_server
        End Get
        Set(ByVal Value As String)
            m_mascot_server = Value
            ' Unlike the two properties above, mascot_server registers under a key that matches
            ' its property name.
            MyBase.Field("mascot_server") = New MascotDataAccess.DaemonDataField(m_mascot_server, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property last_modified() As Nullable(Of Date)
        Get
            last_modified = m_last_modified
        End Get
        Set(ByVal Value As Nullable(Of Date))
            m_last_modified = Value
            ' The only property tagged eDate. The value goes to the field as a nullable date,
            ' so Nothing means no timestamp.
            MyBase.Field("last_modified") = New MascotDataAccess.DaemonDataField(m_last_modified, MascotDataAccess.eDaemonDataFieldType.eDate)
            MyBase.Dirty = True
        End Set
    End Property

End Class

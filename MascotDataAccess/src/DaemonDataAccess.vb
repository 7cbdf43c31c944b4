''' <summary>
''' Turns named, typed values into SQL literal text and groups them into records that the command
''' classes render as insert and update statements. Each field's ToDataBaseValue picks a literal
''' form by its declared type: Nothing becomes null, booleans become 1 or 0, strings are quoted with
''' NUL characters turned to spaces, quotes doubled and backslashes doubled when the connection
''' asks, and dates use a fixed invariant pattern that Oracle wraps in TO_DATE. For example, O'Brien
''' becomes 'O''Brien'. A record keeps its fields in a dictionary keyed by column name; assigning
''' through the default indexer stamps that name onto the field and adds or replaces the entry,
''' while reading an absent name throws.
''' </summary>
Public Class DaemonDataField

	Public Name As String
	Public Value As Object
	Public Type As eDaemonDataFieldType

	Public Sub New(ByVal _Name As String, _
				   ByVal _Value As Object, _
				   ByVal _Type As eDaemonDataFieldType)

		Name = _Name
		Value = _Value
		Type = _Type
	End Sub

	Public Sub New(ByVal _Value As Object, _
				   ByVal _Type As eDaemonDataFieldType)

		Name = ""
		Value = _Value
		Type = _Type
	End Sub

	Public Function ToDataBaseValue(ByRef conn As MascotDBConnection) As String

		If Value Is Nothing Then
			Return "null"
		End If

		Dim sValue As String = ""
		Select Case Type
			Case eDaemonDataFieldType.eBoolean
				sValue = IIf(CType(Value, Boolean) = True, "1", "0")

			Case eDaemonDataFieldType.eString
				Dim sbTemp As New Text.StringBuilder(Value.ToString)
				sbTemp.Replace(Chr(0), " "c)
				sbTemp.Replace("'", "''")

				If conn.EscapeBackSlashes Then
					sbTemp.Replace("\", "\\")
				End If

				sbTemp.Insert(0, "'"c)
				sbTemp.Append("'"c)

				Return sbTemp.ToString

			Case eDaemonDataFieldType.eDate
				sValue = String.Format("'{0}'", CType(Value, Date).ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
				If conn.DbEngine = MascotDBConnection.eDbEngine.Oracle Then
					sValue = "TO_DATE(" & sValue & ", 'YYYY/MM/DD HH24:MI:SS')"
				End If

			Case eDaemonDataFieldType.eInteger, eDaemonDataFieldType.eShort
				sValue = CType(Value, Integer).ToString(Globalization.CultureInfo.InvariantCulture)

			Case eDaemonDataFieldType.eSingle
				sValue = CType(Value, Single).ToString(Globalization.CultureInfo.InvariantCulture)
		End Select

		Return sValue

	End Function
End Class

Public Class DaemonDataFieldCollection
	Inherits Dictionary(Of String, DaemonDataField)
End Class

Public MustInherit Class DaemonDataRecord

	Private m_bDirty As Object = False
	Private m_Fields As New DaemonDataFieldCollection

	Public Property Dirty() As Boolean
		Get
			Return m_bDirty
		End Get
		Set(ByVal Value As Boolean)
			m_bDirty = Value
		End Set
	End Property

	Default Public Property Field(ByVal sName As String) As DaemonDataField
		Get
			Return m_Fields(sName)
		End Get
		Set(ByVal Value As DaemonDataField)
			Value.Name = sName
			If m_Fields.ContainsKey(sName) Then
				m_Fields(sName) = Value
			Else
				m_Fields.Add(sName, Value)
			End If
		End Set
	End Property

	Public ReadOnly Property FieldNames() As Dictionary(Of String, DaemonDataField).KeyCollection
		Get
			Return m_Fields.Keys
		End Get
	End Property
End Class

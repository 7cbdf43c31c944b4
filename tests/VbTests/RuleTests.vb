Imports MascotDataAccess
Imports MascotLib

''' <summary>The rules the data layer and the utilities rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub ToDataBaseValue_quotes_escapes_and_formats_by_type()
        Using conn As New MascotDBConnection(NewEngine5Db(), MascotDBConnection.eDbEngine.VistaDB)
            ' A Nothing value becomes the unquoted keyword null rather than a quoted string.
            Assert.Equal("null", New DaemonDataField(Nothing, eDaemonDataFieldType.eString).ToDataBaseValue(conn))
            ' The string is wrapped in single quotes, each apostrophe is doubled and the Chr(0)
            ' becomes a space, while the backslash stays single on this engine.
            Assert.Equal("'it''s a\b c'", New DaemonDataField("it's a\b" & Chr(0) & "c", eDaemonDataFieldType.eString).ToDataBaseValue(conn))
            ' A Boolean is written as 1 for True, not as a quoted word.
            Assert.Equal("1", New DaemonDataField(True, eDaemonDataFieldType.eBoolean).ToDataBaseValue(conn))
            ' Dates are written quoted, year first, with zero-padded two-digit month, day, hour,
            ' minute and second.
            Assert.Equal("'2026/12/15 08:05:09'", New DaemonDataField(New Date(2026, 12, 15, 8, 5, 9), eDaemonDataFieldType.eDate).ToDataBaseValue(conn))
            Assert.Equal("2.5", New DaemonDataField(2.5F, eDaemonDataFieldType.eSingle).ToDataBaseValue(conn))
            ' A culture whose date separator is not "/" leaves the SQL date literal as it is.
            Dim saved As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
            Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                Assert.Equal("'2026/12/15 08:05:09'", New DaemonDataField(New Date(2026, 12, 15, 8, 5, 9), eDaemonDataFieldType.eDate).ToDataBaseValue(conn))
            Finally
                ' Restored in Finally so that a failed assertion cannot leave a German culture
                ' behind for later tests on the same thread.
                Globalization.CultureInfo.CurrentCulture = saved
            End Try
        End Using
        ' MariaDB without NO_BACKSLASH_ESCAPES reads a backslash as an escape, so it is doubled.
        Using conn As New MascotDBConnection(OdbcConnect, MascotDBConnection.eDbEngine.mySQL)
            Assert.Equal("'C:\\data\\a.mgf'", New DaemonDataField("C:\data\a.mgf", eDaemonDataFieldType.eString).ToDataBaseValue(conn))
        End Using
    End Sub

    <Fact>
    Public Sub Encrypt_and_Decrypt_round_trip()
        Dim secret As String = "PWD=s3cret;"
        Dim hidden As String = Utilities.Encrypt(secret)
        ' The encrypted form must not contain the plain password text.
        Assert.DoesNotContain("s3cret", hidden)
        Assert.Equal(secret, Utilities.Decrypt(hidden))
    End Sub

    <Fact>
    Public Sub Tolerances_convert_by_unit()
        ' PPM is relative to the mass: 10 × 1000 / 1,000,000 = 0.01. For percent, -0.5 % of 1000
        ' is 5, so the sign is dropped; 200 MMU / 1000 = 0.2; Da passes through unchanged.
        Assert.Equal(0.01F, CSng(Utilities._tolVal(10.0F, "PPM", 1000.0F)), 5)
        Assert.Equal(5.0F, CSng(Utilities._tolVal(-0.5F, "%", 1000.0F)), 5)
        Assert.Equal(0.2F, CSng(Utilities._tolVal(200.0F, "MMU", 1000.0F)), 5)
        Assert.Equal(0.3F, CSng(Utilities._tolVal(0.3F, "Da", 1000.0F)), 5)
    End Sub
End Class

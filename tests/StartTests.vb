' TiskObalek's first start and its settings, through mdlGlobal, DBVersion and C_ApplicationSetting.
Imports System.Threading
Imports TiskObalek

Public Class StartTests

    <Theory>
    <InlineData("en-US", "Office|Friends|Customers", "inch")>
    <InlineData("cs-CZ", "Úřady|Přátelé|Zákazníci", "mm")>
    Public Sub FirstStartSeedsOnce(culture As String, groups As String, unit As String)
        StartProgram(culture)
        ' The restart runs Init again on the same database. The counts below, 3 groups, 2
        ' addresses and 1 settings row, prove the first-start seeding did not run twice.
        RestartProgram()
        Dim names As New List(Of String)
        ' Each name is trimmed, so padding stored by the column does not affect the comparison.
        Using reader = New FirebirdSql.Data.FirebirdClient.FbCommand("select ""GroupName"" from ""AddressGroup"" order by GROUP_ID", oFbConnection).ExecuteReader()
            While reader.Read()
                names.Add(reader.GetString(0).Trim())
            End While
        End Using
        Assert.Equal(groups, String.Join("|", names))
        Assert.Equal(2, CInt(Scalar("select count(*) from ""Address""")))
        Assert.Equal(unit, CStr(Scalar("select UNIT from SETTING")).Trim())
        Assert.Equal(culture, CStr(Scalar("select LANG from SETTING")).Trim())
        Assert.Equal("ostra", CStr(Scalar("select STATUS from VERSION")).Trim())
        Assert.Equal(1, CInt(Scalar("select count(*) from SETTING")))
    End Sub

    <Fact>
    Public Sub SettingsSavedAreReadAtTheNextStart()
        StartProgram("en-US")
        Using form As New frmSetting()
            form.Show()
            form.rb_mm.Checked = True
            form.rb_lang_cs.Checked = True
            form.chkDefaultPrintCountry.Checked = True
            ' ValidateChildren runs the controls' validation before OK, as leaving each control
            ' would.
            form.ValidateChildren()
            form.btnOK.PerformClick()
        End Using
        ' One concatenated query checks all three saved settings before the restart reads them
        ' back into UserUnit, the thread culture and oApplicationSettings.
        Assert.Equal("mm|cs-CZ|1", CStr(Scalar("select trim(UNIT) || '|' || trim(LANG) || '|' || DEFAULT_PRINT_COUNTRY from SETTING")))
        RestartProgram()
        Assert.Equal(SystemUnits.MM, UserUnit)
        Assert.Equal("cs-CZ", Thread.CurrentThread.CurrentCulture.Name)
        Assert.True(oApplicationSettings.Default_print_country)
    End Sub
    <Fact>
    Public Sub UpgradeFrom3226KeepsData()
        StartProgram("en-US")
        Scalar("alter table SETTING drop DEFAULT_PRINT_COUNTRY")
        Scalar("update VERSION set APPVERSION = '3.2.2.6'")
        RestartProgram()
        Assert.Equal("3.2.2.7", CStr(Scalar("select APPVERSION from VERSION")).Trim())
        Assert.Equal(0, CInt(Scalar("select DEFAULT_PRINT_COUNTRY from SETTING")))
        Assert.Equal("inch", CStr(Scalar("select UNIT from SETTING")).Trim())
        Assert.Equal(3, CInt(Scalar("select count(*) from ""AddressGroup""")))
        Assert.Equal(2, CInt(Scalar("select count(*) from ""Address""")))
    End Sub

    <Fact>
    Public Sub UpgradeFrom3224RebuildsWholeOrNothing()
        StartProgram("en-US")
        Scalar("update ""Address"" set STREET_TYPE = 'Avenue' where ID = 1")
        Scalar("update VERSION set APPVERSION = '3.2.2.4'")
        ' Another attachment reading "Address" keeps that table in use: the rebuild must leave everything as it was.
        Using other As New FirebirdSql.Data.FirebirdClient.FbConnection(oFbConnection.ConnectionString)
            other.Open()
            Dim reader = New FirebirdSql.Data.FirebirdClient.FbCommand("select * from ""Address""", other).ExecuteReader()
            reader.Read()
            CsvTests.AcceptModals(AddressOf RestartProgram)
            Assert.Equal("3.2.2.4", CStr(Scalar("select APPVERSION from VERSION")).Trim())
            Assert.Equal("2|3|1", CStr(Scalar("select (select count(*) from ""Address"") || '|' || (select count(*) from ""AddressGroup"") || '|' || count(*) from SETTING")))
        End Using
        ' The rebuild uses the current test folder. Any ENVELOPE_3224.FDB there is deleted before
        ' the retry, and File.Delete does nothing when no such file exists.
        System.IO.File.Delete("ENVELOPE_3224.FDB")
        RestartProgram()
        Assert.Equal("3.2.2.7", CStr(Scalar("select APPVERSION from VERSION")).Trim())
        ' After the successful rebuild the changed STREET_TYPE is still there, so the rebuild
        ' copies the rows instead of reseeding.
        Assert.Equal("Avenue", CStr(Scalar("select STREET_TYPE from ""Address"" where ID = 1")).Trim())
    End Sub
End Class

''' <summary>
''' Checks what happens when the main window starts: which stored settings it loads into SerSettings
''' and the table, and how a table saved with cmdSave comes back on the next start. cmdSave serves
''' as the sign that loading has finished, since it starts disabled and is enabled once the settings
''' are in.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheWindowAndLoadsTheStoredSettings()
        Reset()
        SaveSetting("bss", "upgrades", "oldtextboxs", "DONE")
        SaveSetting("bss", "settings", "serin_port", "4")
        SaveSetting("bss", "settings", "ser_In_cmd0", "41 42")
        SaveSetting("bss", "settings", "ser_Out_cmd0", "01 02")
        baseSerialRelay.My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = baseSerialRelay.My.MyProject.Forms.frmMain
        main.Show()
        Assert.Equal("base Serial Relay v2.0.0", main.Text)
        Assert.False(main.cmdSave.Enabled)
        ' Waits up to 5 seconds for the load to finish.
        PumpUntil(Function() main.cmdSave.Enabled, 5)
        Assert.Equal("4", SerSettings.PortIn)
        Assert.Equal("41 42", main.DG1.Item(0, 0).Value)
        Assert.Equal("01 02", main.DG1.Item(1, 0).Value)
    End Sub

    <Fact>
    Public Sub TheFirstStartMigratesTheLegacyCommandsOnce()
        Reset()
        ' The legacy serout key fills the listen-for column and the serin key fills the first send
        ' column. cmd3 with no cmd2 still gives only two rows.
        SaveSetting("bss", "settings", "serout_cmd1", "41 42")
        SaveSetting("bss", "settings", "serin_cmd1", "01 02")
        SaveSetting("bss", "settings", "serout_cmd3", "43")
        Assert.Equal({"41 42|01 02||", "43|||"}, TableRows(StartMain()))
        Assert.Equal("DONE", GetSetting("bss", "upgrades", "oldtextboxs"))
        ' A second start without Reset still finds the legacy keys, yet the rows are not doubled.
        Assert.Equal({"41 42|01 02||", "43|||"}, TableRows(StartMain()))
    End Sub

    <Fact>
    Public Sub SaveSettingsStoresTheTableForTheNextStart()
        Reset()
        StorePorts("1", "2", "3")
        Dim main As frmMain = StartMain()
        main.DG1.Rows.Add("41 42", "01 02", "0a ff", "first")
        ' A row with an empty listen-for cell is not stored, so the 43 row is saved at index 1.
        ' The fourth column goes to ser_Out3.
        main.DG1.Rows.Add("", "03", "", "no listen-for")
        main.DG1.Rows.Add("43", "", "04", "")
        SerSettings.PortIn = "5"
        main.cmdSave.PerformClick()
        Assert.Equal("5", GetSetting("bss", "settings", "serin_port"))
        Assert.Equal("first", GetSetting("bss", "settings", "ser_Out3_cmd0"))
        Assert.Equal("43", GetSetting("bss", "settings", "ser_In_cmd1"))
        Assert.Equal("04", GetSetting("bss", "settings", "ser_Out2_cmd1"))
        main = StartMain()
        Assert.Equal({"41 42|01 02|0a ff|first", "43||04|"}, TableRows(main))
        ' Clearing a cell and removing a row, then saving again, leaves one row with an empty
        ' second send cell. The old index 1 keys no longer load.
        main.DG1.Item(2, 0).Value = ""
        main.DG1.Rows.RemoveAt(1)
        main.cmdSave.PerformClick()
        Assert.Equal({"41 42|01 02||first"}, TableRows(StartMain()))
    End Sub
End Class

Imports System.IO

Public Class MainFormTests

    <Fact>
    Public Sub StartShowsTheSavedFilesAndRunsTheTimer()
        NewWorkFolder()
        WriteSettings(sTimer:="3", sStart:="True", sOutputExt:="png", sDevice:="png16m",
                      sResolutionX:="100", sResolutionY:="150", sFileCheck:="20")
        ' These paths need not exist, because this test only checks that they are shown in the
        ' grid.
        WriteDirectories("/in", "/out")
        ' Call is needed because a VB statement cannot begin with an XML literal. The inner
        ' History element holds one entry of Date, Input and Result.
        Call <History><History><Date>d</Date><Input>/in/a.pdf</Input><Result>/out/a.png</Result></History></History>.Save("History.xml")

        Using frmMain As Main = OpenForm()
            ' The input extension is left out here because WriteSettings always writes pdf.
            Assert.Equal({"3", "png", "png16m", "100", "150", "20"},
                         {frmMain.txtTimer.Text, frmMain.txtOutputExt.Text, frmMain.cmbOutputDevice.Text,
                          frmMain.txtResolutionX.Text, frmMain.txtResolutionY.Text, frmMain.txtFileCheck.Text})
            Assert.False(frmMain.chkRemove.Checked)
            ' Cells(1) of a folder pair is its output. Cells(2) of a history row is its Result,
            ' the third element of an entry.
            Assert.Equal("/out", frmMain.grdDirectories.Rows(0).Cells(1).Value)
            Assert.Equal("/out/a.png", frmMain.grdHistory.Rows(0).Cells(2).Value)
            ' Start set to True in Settings.xml enables the timer on load, and the button then
            ' offers to stop it.
            Assert.True(frmMain.tmrConversion.Enabled)
            Assert.Equal("Stop Timer", frmMain.btnTimer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutSettingsShowsTheDefaults()
        NewWorkFolder()
        Using frmMain As Main = OpenForm()
            ' Without Settings.xml, every field shows its default, including File Checks of 30.
            Assert.Equal({"5", "pdf", "tif", "tiffg4", "200", "200", "30"},
                         {frmMain.txtTimer.Text, frmMain.txtInputExt.Text, frmMain.txtOutputExt.Text,
                          frmMain.cmbOutputDevice.Text, frmMain.txtResolutionX.Text,
                          frmMain.txtResolutionY.Text, frmMain.txtFileCheck.Text})
            ' The new-row placeholder is excluded, so only device names from the copied
            ' OutputDevices.xml are counted.
            Assert.Equal(7, frmMain.grdDevices.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub FolderPairsAreSavedEditedDeletedAndReset()
        NewWorkFolder()
        Dim sIn As String = NewFolder("in"), sOut As String = NewFolder("out"), sOther As String = NewFolder("other")
        Using frmMain As Main = OpenForm()
            For Each sInput As String In {sIn, sOther}
                frmMain.txtInput.Text = sInput
                frmMain.txtOutput.Text = sOut
                ' With no pair selected, each save appends a new pair to TransferDirectories.xml.
                frmMain.btnSave.PerformClick()
            Next
            Assert.Equal({sIn, sOther}, Values("TransferDirectories.xml", "Input"))

            ' Selecting a row loads its pair into the text boxes and shows Delete.
            frmMain.grdDirectories.CurrentCell = frmMain.grdDirectories.Rows(1).Cells(0)
            Assert.Equal(sOther, frmMain.txtInput.Text)
            Assert.True(frmMain.btnDelete.Visible)
            frmMain.btnReset.PerformClick()
            Assert.Equal("", frmMain.txtInput.Text & frmMain.txtOutput.Text)
            Assert.False(frmMain.btnDelete.Visible)

            frmMain.grdDirectories.CurrentCell = frmMain.grdDirectories.Rows(0).Cells(0)
            frmMain.txtOutput.Text = sOther
            ' Because the first row is selected, the save replaces that pair's output instead of
            ' adding a third pair.
            frmMain.btnSave.PerformClick()
            Assert.Equal({sOther, sOut}, Values("TransferDirectories.xml", "Output"))

            ' Sorted by Input, descending: the grid's second row is the file's first pair.
            frmMain.grdDirectories.Sort(frmMain.grdDirectories.Columns(0), ComponentModel.ListSortDirection.Descending)
            ' Clearing the selection first makes the next assignment a real change of selection,
            ' even if row 1 was already current after the sort.
            frmMain.grdDirectories.CurrentCell = Nothing
            frmMain.grdDirectories.CurrentCell = frmMain.grdDirectories.Rows(1).Cells(0)
            ' After sorting, the grid's row 1 holds the file's first pair. It is found by its
            ' content, not by its position.
            Assert.Equal(sIn, frmMain.txtInput.Text)
            frmMain.btnDelete.PerformClick()
            Assert.Equal({sOther}, Values("TransferDirectories.xml", "Input"))
            ' Here Rows.Count has no placeholder to subtract, unlike the devices grid.
            Assert.Equal(1, frmMain.grdDirectories.Rows.Count)

            ' Deleting the only pair clears the selection, so the next save adds a pair.
            frmMain.grdDirectories.CurrentCell = Nothing
            frmMain.grdDirectories.CurrentCell = frmMain.grdDirectories.Rows(0).Cells(0)
            frmMain.btnDelete.PerformClick()
            Assert.False(frmMain.btnDelete.Visible)
            frmMain.txtInput.Text = sIn
            frmMain.txtOutput.Text = sOut
            frmMain.btnSave.PerformClick()
            Assert.Equal({sIn}, Values("TransferDirectories.xml", "Input"))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedResetAndDefaulted()
        NewWorkFolder()
        Using frmMain As Main = OpenForm()
            frmMain.cntrlTabs.SelectedTab = frmMain.tabSettings
            frmMain.txtTimer.Text = "7"
            frmMain.chkRemove.Checked = False
            frmMain.btnSettingsSave.PerformClick()
            frmMain.txtTimer.Text = "9"
            frmMain.btnSettingsSave.PerformClick()
            ' Saving twice leaves one Timer value, the last one, so a save replaces the stored
            ' settings instead of appending to them.
            Assert.Equal({"9"}, Values("Settings.xml", "Timer"))
            Assert.Equal({"False"}, Values("Settings.xml", "Remove"))

            frmMain.txtTimer.Text = "1"
            frmMain.chkRemove.Checked = True
            ' Reset reloads the saved file and discards the unsaved Timer of 1 and the checked
            ' Remove.
            frmMain.btnSettingsReset.PerformClick()
            Assert.Equal("9", frmMain.txtTimer.Text)
            Assert.False(frmMain.chkRemove.Checked)

            ' Default brings back the built-in values, where Remove is checked even though the
            ' saved file holds False.
            frmMain.btnSettingsDefault.PerformClick()
            Assert.Equal("5", frmMain.txtTimer.Text)
            Assert.True(frmMain.chkRemove.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub NonNumericSettingsFallBackToTheDefaults()
        NewWorkFolder()
        ' Each field that is not a number falls back to its own default, while the other fields
        ' keep loading.
        WriteSettings(sTimer:="soon", sResolutionX:="x", sResolutionY:="y", sFileCheck:="z")
        Using frmMain As Main = OpenForm()
            Assert.Equal({"5", "200", "200", "30"},
                         {frmMain.txtTimer.Text, frmMain.txtResolutionX.Text, frmMain.txtResolutionY.Text, frmMain.txtFileCheck.Text})
        End Using
    End Sub

    <Fact>
    Public Sub OutputDevicesAreEditedDeletedAndDefaulted()
        NewWorkFolder()
        WriteSettings(sTimer:="3")
        Using frmMain As Main = OpenForm()
            frmMain.cntrlTabs.SelectedTab = frmMain.tabOutputDevices
            Dim grdDevices As DataGridView = frmMain.grdDevices
            ' An edited cell is written to OutputDevices.xml at once, without a save button, and
            ' the new name also appears in the output device list.
            grdDevices.Rows(0).Cells(0).Value = "bmp16m"
            Dim sShown() As String = grdDevices.Rows.Cast(Of DataGridViewRow).
                Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
            Assert.Equal(sShown, Values("OutputDevices.xml", "Device"))
            Assert.Contains("bmp16m", sShown)
            Assert.True(frmMain.cmbOutputDevice.FindStringExact("bmp16m") >= 0)
            ' The saved settings stay on the form.
            Assert.Equal({"3", "tiffg4"}, {frmMain.txtTimer.Text, frmMain.cmbOutputDevice.Text})

            Dim sRemoved As String = CStr(grdDevices.Rows(1).Cells(0).Value)
            ' As the grid's own Delete key does: Mono's Rows.RemoveAt drops the wrong row of a bound grid.
            frmMain.bsOutputDevices.RemoveAt(1)
            Assert.DoesNotContain(sRemoved, Values("OutputDevices.xml", "Device"))
            ' Seven devices minus the removed one leaves 6.
            Assert.Equal(6, Values("OutputDevices.xml", "Device").Length)

            ' A cleared name is left out, and no name after it is lost.
            Dim sCleared As String = CStr(grdDevices.Rows(0).Cells(0).Value)
            ' DBNull.Value empties the name as a cleared cell would. The saved list drops it and
            ' keeps the rest, so 6 becomes 5.
            grdDevices.Rows(0).Cells(0).Value = DBNull.Value
            Assert.DoesNotContain(sCleared, Values("OutputDevices.xml", "Device"))
            Assert.Equal(5, Values("OutputDevices.xml", "Device").Length)

            frmMain.btnDevicesDefault.PerformClick()
            ' Default restores OutputDevices.xml to the same text as OutputDevicesOriginal.xml.
            Assert.Equal(File.ReadAllText("OutputDevicesOriginal.xml"), File.ReadAllText("OutputDevices.xml"))
            ' This counts all rows, including any new-row placeholder, unlike the filtered counts
            ' above.
            Assert.Equal(8, grdDevices.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteHistoryRemovesTheFileAndEmptiesTheGrid()
        NewWorkFolder()
        Call <History><History><Date>d</Date><Input>a.pdf</Input><Result>a.tif</Result></History></History>.Save("History.xml")
        Using frmMain As Main = OpenForm()
            ' The history grid is filled from History.xml as the form opens.
            Assert.Equal(1, frmMain.grdHistory.Rows.Count)
            frmMain.cntrlTabs.SelectedTab = frmMain.tabHistory
            ' One click deletes the file and empties the grid.
            frmMain.btnDeleteHistory.PerformClick()
            Assert.False(File.Exists("History.xml"))
            Assert.Equal(0, frmMain.grdHistory.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TimerButtonTogglesTheTimer()
        NewWorkFolder()
        WriteSettings(sStart:="False")
        Using frmMain As Main = OpenForm()
            Assert.False(frmMain.tmrConversion.Enabled)
            ' With Start set to False, the timer stays off and the button offers to start it.
            Assert.Equal("Start Timer", frmMain.btnTimer.Text)
            frmMain.btnTimer.PerformClick()
            Assert.True(frmMain.tmrConversion.Enabled)
            Assert.Equal("Stop Timer", frmMain.btnTimer.Text)
            frmMain.btnTimer.PerformClick()
            Assert.False(frmMain.tmrConversion.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TimerTickConvertsEveryPairAndReloadsHistory()
        NewWorkFolder()
        Dim sIn1 As String = NewFolder("in1"), sOut1 As String = NewFolder("out1")
        Dim sIn2 As String = NewFolder("in2"), sOut2 As String = NewFolder("out2")
        WritePdf(Path.Combine(sIn1, "a.pdf"))
        WritePdf(Path.Combine(sIn2, "b.pdf"))
        ' Start set to True enables the timer on load, and PumpUntil's DoEvents lets its ticks
        ' run.
        WriteSettings(sTimer:="0", sStart:="True")
        WriteDirectories(sIn1, sOut1, sIn2, sOut2)
        Using frmMain As Main = OpenForm()
            ' Each tick is expected to work through every folder pair and then reload the history
            ' grid, so the wait ends once both PDFs are recorded.
            PumpUntil(Function() frmMain.grdHistory.Rows.Count >= 2)
            Assert.True(File.Exists(Path.Combine(sOut1, "a.tif")))
            Assert.True(File.Exists(Path.Combine(sOut2, "b.tif")))
            ' Exactly two entries are expected, because a later tick finds both outputs already
            ' there and records no more.
            Assert.Equal(2, frmMain.grdHistory.Rows.Count)
        End Using
    End Sub

End Class

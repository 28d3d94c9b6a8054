''' <summary>
''' Keeps folder pairs, output devices, settings and history in XML files in the working directory,
''' and shows them in grids and form controls. It also runs a timed conversion pass over the folder
''' pairs. Each load method reads a file into a fresh DataSet and binds one table. Each save method
''' rereads the file, changes it, writes it all back and reloads the view. A one-second timer counts
''' down from the saved minutes; at zero it hands each pair in the directory grid to
''' DirectoryProcessing.DirProc, rereads the history and starts counting again. The fields
''' iSelDirRow, bLoading and bSettingsChanges carry the selection, binding suppression and
''' unsaved-edit state between event handlers, and devices must be bound before settings load so the
''' saved device can be found by name.
''' </summary>
Public Class Main

    ''' <summary>
    ''' File names are relative, so all five files are read and written in the process's current
    ''' directory.
    ''' </summary>
    Const sXMLOutputDevices As String = "OutputDevices.xml"
    Const sXMLOutputDevicesOriginal As String = "OutputDevicesOriginal.xml"
    Const sXMLTransferDirectories As String = "TransferDirectories.xml"
    Const sXMLSettings As String = "Settings.xml"
    Const sXMLHistory As String = "History.xml"
    ''' <summary>
    ''' Minutes between conversion passes, as text; it is multiplied by 60 wherever it becomes
    ''' iTotalSeconds, so the default gives 300 seconds.
    ''' </summary>
    Const sDefaultTimer As String = "5"
    Const sDefaultInputExt As String = "pdf"
    Const sDefaultOutputExt As String = "tif"
    ''' <summary>
    ''' Selected by FindStringExact, which ignores case; if no listed device matches, the combo is
    ''' left with no selection.
    ''' </summary>
    Const sDefaultOutputDevice As String = "tiffg4"
    Const sDefaultResolutionX As String = "200"
    Const sDefaultResolutionY As String = "200"
    Const sDefaultFileCheck As String = "30"

    ''' <summary>
    ''' -1 means no folder pair is selected, so Save appends a row. Otherwise it is the selected
    ''' pair's row index in the loaded table, the row edited or deleted in the table read back from
    ''' the file, whatever order the grid is sorted in.
    ''' </summary>
    Dim iSelDirRow As Integer = -1
    ''' <summary>
    ''' Seconds left before the next pass. It drops by one on each tick and is reset to
    ''' iTotalSeconds only after a pass, never by stopping or starting the timer, so a stopped count
    ''' resumes where it was.
    ''' </summary>
    Dim iSecondsCountdown As Integer
    ''' <summary>
    ''' Length of a full wait in seconds, the timer minutes times 60; set at load and after each
    ''' successful SaveSettings, and picked up only when a pass resets the countdown.
    ''' </summary>
    Dim iTotalSeconds As Integer
    ''' <summary>
    ''' True while Main_Load or btnDevicesDefault_Click rebind the device grid, so the
    ''' CellValueChanged and RowsRemoved events that binding raises don't run DeviceSave and rewrite
    ''' the file.
    ''' </summary>
    Dim bLoading As Boolean = True
    ''' <summary>
    ''' Set by every settings control's change event, including changes made by code; cleared on
    ''' entering the settings tab, by SaveSettings and by the Reset button, and checked when the tab
    ''' is left.
    ''' </summary>
    Dim bSettingsChanges As Boolean = False

    ''' <summary>
    ''' End stops the program at once, without raising the form's closing events.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        statlblProgress.Text = ""
        ' Devices are bound before LoadSettings so FindStringExact can select the saved device;
        ' LoadDevicesGrid comes after, still under bLoading.
        LoadDevices()
        LoadDirectories()
        If LoadSettings() = False Then
            SetDefaultSettings()
        End If
        LoadDevicesGrid()
        LoadHistory()
        statMain.Enabled = True
        ' With the default "5" this gives 300, so the first pass runs 300 ticks after the timer
        ' starts.
        iTotalSeconds = txtTimer.Text * 60
        iSecondsCountdown = iTotalSeconds
        If chkStart.Checked = True Then
            StartTimer()
        Else
            StopTimer()
        End If
        ' From here on, device grid edits are written back by DeviceSave.
        bLoading = False

    End Sub

    Private Sub LoadDirectories()

        Dim dsParameters As New DataSet("TransferDirectories")

        ' Check to see if file exists
        If System.IO.File.Exists(sXMLTransferDirectories) = True Then
            Try
                dsParameters.ReadXml(sXMLTransferDirectories)
                grdDirectories.DataSource = dsParameters.Tables("TransferDirectory")
                Dim iTotalWidth As Integer = grdDirectories.Width
                ' Assigning the Double quotient back to an Integer rounds half to even, so a
                ' 401-pixel grid gives two 200-pixel columns.
                iTotalWidth = iTotalWidth / 2
                grdDirectories.Columns(0).Width = iTotalWidth
                grdDirectories.Columns(1).Width = iTotalWidth
                ' Clears the boxes and iSelDirRow after each reload, so an index taken from the
                ' previous table is not carried over and the next Save appends.
                ResetDirectories()
            Catch ex As Exception
                ' A file left with no pairs binds no columns: the selection is cleared all the same.
                ResetDirectories()
            End Try
        End If

    End Sub

    Private Sub LoadDevices()

        Dim dsParameters As New DataSet

        ' A read or bind failure, including a missing file, is swallowed and leaves the combo as
        ' it was.
        Try
            dsParameters.ReadXml(sXMLOutputDevices)
            cmbOutputDevice.DataSource = dsParameters.Tables("OutputDevice")
            cmbOutputDevice.DisplayMember = "Device"
            cmbOutputDevice.ValueMember = "Device"
            cmbOutputDevice.Refresh()

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Binds a second, separate copy of the device file to the grid through bsOutputDevices, sorted
    ''' by Device, so grid edits don't touch the combo's table; DeviceSave writes the grid back
    ''' instead.
    ''' </summary>
    Private Sub LoadDevicesGrid()

        Dim dsParameters As New DataSet

        Try
            dsParameters.ReadXml(sXMLOutputDevices)
            ' Marks the freshly read rows as unchanged before binding.
            dsParameters.AcceptChanges()
            bsOutputDevices.DataSource = dsParameters.Tables("OutputDevice")
            bsOutputDevices.Sort = "Device"
            grdDevices.DataSource = bsOutputDevices
            grdDevices.Columns(0).Width = grdDevices.Width
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebinds the History table across three equal columns; it is called at load and after each
    ''' conversion pass, and any failure leaves the grid as it was.
    ''' </summary>
    Private Sub LoadHistory()

        Dim dsParameters As New DataSet

        Try
            dsParameters.ReadXml(sXMLHistory)
            grdHistory.DataSource = dsParameters.Tables("History")
            Dim iTotalWidth As Integer = grdHistory.Width
            ' Same rounding as the directory grid: a 300-pixel grid gives three 100-pixel columns.
            iTotalWidth = iTotalWidth / 3
            grdHistory.Columns(0).Width = iTotalWidth
            grdHistory.Columns(1).Width = iTotalWidth
            grdHistory.Columns(2).Width = iTotalWidth
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnInput_Click(sender As Object, e As EventArgs) Handles btnInput.Click

        fldrInput.Description = "Input Folder"
        fldrInput.ShowDialog()
        ' An empty selected path leaves the box unchanged.
        If fldrInput.SelectedPath.Length > 0 Then
            txtInput.Text = fldrInput.SelectedPath
        End If

    End Sub

    Private Sub btnOutput_Click(sender As Object, e As EventArgs) Handles btnOutput.Click
        fldrOutput.Description = "Output Folder"
        fldrOutput.ShowDialog()
        If fldrOutput.SelectedPath.Length > 0 Then
            txtOutput.Text = fldrOutput.SelectedPath
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Both folders must exist at save time; if either check fails, a message is shown and
        ' nothing is written.
        If System.IO.Directory.Exists(txtInput.Text) = False Then
            MsgBox("Input directory not found", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        If System.IO.Directory.Exists(txtOutput.Text) = False Then
            MsgBox("Output directory not found", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        ' The grid reloads only after a successful write; a failed save gives no message.
        If SaveTransferDirectories() = True Then
            LoadDirectories()
        End If

    End Sub

    ''' <summary>
    ''' Rereads the file, edits or appends one row from the two text boxes and writes the whole set
    ''' back; it returns True only once WriteXml succeeds, and any exception, including unreadable
    ''' XML, returns False.
    ''' </summary>
    Private Function SaveTransferDirectories() As Boolean

        Try
            Dim dtParams As DataTable
            Dim dr As DataRow
            Dim dsParameters As New DataSet("TransferDirectories")
            Dim bNewTable As Boolean = False

            If System.IO.File.Exists(sXMLTransferDirectories) Then
                ' File already exists, open it
                dsParameters.ReadXml(sXMLTransferDirectories)
                ' A file that infers no table, such as one written with no rows, gets the same
                ' two-column table as a missing file.
                If dsParameters.Tables.Count > 0 Then
                    dtParams = dsParameters.Tables("TransferDirectory")
                Else
                    ' New Table if it doesn't exist
                    dtParams = New DataTable("TransferDirectory")
                    Dim colInput As New DataColumn("Input", System.Type.GetType("System.String"))
                    Dim colOutput As New DataColumn("Output", System.Type.GetType("System.String"))
                    dtParams.Columns.Add(colInput)
                    dtParams.Columns.Add(colOutput)
                    bNewTable = True
                End If
            Else
                ' New Table if file doesn't exist
                dtParams = New DataTable("TransferDirectory")
                Dim colInput As New DataColumn("Input", System.Type.GetType("System.String"))
                Dim colOutput As New DataColumn("Output", System.Type.GetType("System.String"))
                dtParams.Columns.Add(colInput)
                dtParams.Columns.Add(colOutput)
                bNewTable = True
            End If

            ' iSelDirRow indexes the table as it was loaded from this same file, so it names the
            ' same pair only while the file's row order is unchanged between load and save.
            If iSelDirRow >= 0 Then
                ' Edit Row
                dr = dtParams.Rows(iSelDirRow)
                dr.BeginEdit()
                dr("Input") = txtInput.Text
                dr("Output") = txtOutput.Text
                ' AcceptChanges also ends the edit begun above; WriteXml writes the current values
                ' either way.
                dr.AcceptChanges()
            Else
                ' New Row
                dr = dtParams.NewRow
                dr("Input") = txtInput.Text
                dr("Output") = txtOutput.Text
                dtParams.Rows.Add(dr)
            End If

            ' Only a table built here has to be added; a table read from the file already belongs
            ' to dsParameters.
            If bNewTable = True Then
                dsParameters.Tables.Add(dtParams)
            End If
            dsParameters.WriteXml(sXMLTransferDirectories)
            SaveTransferDirectories = True
        Catch ex As Exception
            SaveTransferDirectories = False
        End Try

    End Function

    Private Sub grdDirectories_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdDirectories.RowEnter
        ' Only real cell positions update the selection.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim row As DataGridViewRow = grdDirectories.Rows(e.RowIndex)
            txtInput.Text = row.Cells(0).Value
            txtOutput.Text = row.Cells(1).Value
            ' Maps the grid row to its row in the bound table through DataBoundItem, so a sorted
            ' grid still yields the table index; if table row 2 is shown first, entering it sets
            ' iSelDirRow to 2.
            iSelDirRow = DirectCast(grdDirectories.DataSource, DataTable).Rows.IndexOf(DirectCast(row.DataBoundItem, DataRowView).Row)
            ' Delete is offered only while a pair is selected.
            btnDelete.Visible = True
        End If
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ResetDirectories()
    End Sub

    Private Sub ResetDirectories()
        iSelDirRow = -1
        txtInput.Text = ""
        txtOutput.Text = ""
        btnDelete.Visible = False
    End Sub

    Private Sub btnWebSite_Click(sender As Object, e As EventArgs) Handles btnWebSite.Click
        System.Diagnostics.Process.Start("http://www.obvodor.biz/")
    End Sub

    ''' <summary>
    ''' Writes the default constants into the controls; each control whose value actually changes
    ''' raises its change event and sets bSettingsChanges.
    ''' </summary>
    Private Sub SetDefaultSettings()
        txtTimer.Text = sDefaultTimer
        chkStart.Checked = True
        txtInputExt.Text = sDefaultInputExt
        chkRemove.Checked = True
        txtOutputExt.Text = sDefaultOutputExt
        ' FindStringExact returns -1 when the device isn't listed, and that index clears the
        ' selection.
        cmbOutputDevice.SelectedIndex = cmbOutputDevice.FindStringExact(sDefaultOutputDevice)
        txtResolutionX.Text = sDefaultResolutionX
        txtResolutionY.Text = sDefaultResolutionY
        txtFileCheck.Text = sDefaultFileCheck
    End Sub

    ''' <summary>
    ''' Writes the controls into the single Setting row; the dirty flag is cleared first, so it
    ''' stays cleared even if the save fails.
    ''' </summary>
    Private Function SaveSettings() As Boolean
        bSettingsChanges = False
        Try
            Dim dtParams As DataTable
            Dim dr As DataRow
            Dim dsParameters As New DataSet("Settings")

            If System.IO.File.Exists(sXMLSettings) Then
                ' File already exists, open it
                dsParameters.ReadXml(sXMLSettings)
                ' A table read back without a schema has string columns, so this branch stores the
                ' texts as they are; only a new file gets the typed columns below.
                dtParams = dsParameters.Tables("Setting")
            Else
                ' New Table if file doesn't exist
                dtParams = New DataTable("Setting")
                Dim colTimer As New DataColumn("Timer", System.Type.GetType("System.Int32"))
                Dim colStart As New DataColumn("Start", System.Type.GetType("System.Boolean"))
                Dim colInputExt As New DataColumn("InputExt", System.Type.GetType("System.String"))
                Dim colRemove As New DataColumn("Remove", System.Type.GetType("System.Boolean"))
                Dim colOutputExt As New DataColumn("OutputExt", System.Type.GetType("System.String"))
                Dim colOutputDevice As New DataColumn("OutputDevice", System.Type.GetType("System.String"))
                Dim colResolutionX As New DataColumn("ResolutionX", System.Type.GetType("System.Int32"))
                Dim colResolutionY As New DataColumn("ResolutionY", System.Type.GetType("System.Int32"))
                Dim colFileCheck As New DataColumn("FileCheck", System.Type.GetType("System.Int32"))
                dtParams.Columns.Add(colTimer)
                dtParams.Columns.Add(colStart)
                dtParams.Columns.Add(colInputExt)
                dtParams.Columns.Add(colRemove)
                dtParams.Columns.Add(colOutputExt)
                dtParams.Columns.Add(colOutputDevice)
                dtParams.Columns.Add(colResolutionX)
                dtParams.Columns.Add(colResolutionY)
                dtParams.Columns.Add(colFileCheck)
            End If

            If System.IO.File.Exists(sXMLSettings) Then
                ' Record already exists, open it
                dr = dtParams.Rows(0)
                dr.BeginEdit()
                dr("Timer") = txtTimer.Text
                ' Booleans are stored as "True" or "False" text, the form LoadSettings compares
                ' against.
                dr("Start") = chkStart.Checked.ToString()
                dr("InputExt") = txtInputExt.Text
                dr("Remove") = chkRemove.Checked.ToString()
                dr("OutputExt") = txtOutputExt.Text
                dr("OutputDevice") = cmbOutputDevice.Text
                dr("ResolutionX") = txtResolutionX.Text
                dr("ResolutionY") = txtResolutionY.Text
                dr("FileCheck") = txtFileCheck.Text
                dr.AcceptChanges()
            Else
                ' New Record if file not found
                dr = dtParams.NewRow
                dr("Timer") = txtTimer.Text
                dr("Start") = chkStart.Checked.ToString()
                dr("InputExt") = txtInputExt.Text
                dr("Remove") = chkRemove.Checked.ToString()
                dr("OutputExt") = txtOutputExt.Text
                dr("OutputDevice") = cmbOutputDevice.Text
                dr("ResolutionX") = txtResolutionX.Text
                dr("ResolutionY") = txtResolutionY.Text
                dr("FileCheck") = txtFileCheck.Text
                dtParams.Rows.Add(dr)
                dsParameters.Tables.Add(dtParams)
            End If

            dsParameters.WriteXml(sXMLSettings)
            ' The new wait applies from the next countdown reset; "10" gives 600 seconds once the
            ' current count reaches zero.
            iTotalSeconds = txtTimer.Text * 60
            SaveSettings = True
        Catch ex As Exception
            SaveSettings = False
        End Try


    End Function

    ''' <summary>
    ''' Fills the controls from row 0 of the settings file and returns False when the file is
    ''' missing or any read fails. Main_Load, the Reset button and DeviceSave then apply the
    ''' defaults over whatever was already filled in.
    ''' </summary>
    Private Function LoadSettings() As Boolean

        Try
            Dim dtParams As DataTable
            Dim dr As DataRow
            Dim dsParameters As New DataSet("Settings")

            ' Check to see if file exists
            If System.IO.File.Exists(sXMLSettings) Then
                dsParameters.ReadXml(sXMLSettings)
                dtParams = dsParameters.Tables("Setting")
            Else
                LoadSettings = False
                Exit Function
            End If

            dr = dtParams.Rows(0)
            ' Numeric fields fall back one by one to their defaults when the stored text isn't
            ' numeric, so one bad value doesn't discard the rest.
            If IsNumeric(dr("Timer")) Then
                txtTimer.Text = dr("Timer")
            Else
                txtTimer.Text = sDefaultTimer
            End If
            ' Compared without regard to case, so "true" also checks the box; any other text
            ' unchecks it.
            If StrComp(dr("Start"), "True", CompareMethod.Text) = 0 Then
                chkStart.Checked = True
            Else
                chkStart.Checked = False
            End If
            txtInputExt.Text = dr("InputExt")
            If StrComp(dr("Remove"), "True", CompareMethod.Text) = 0 Then
                chkRemove.Checked = True
            Else
                chkRemove.Checked = False
            End If
            txtOutputExt.Text = dr("OutputExt")
            ' A saved device that is no longer listed gives -1, leaving no device selected.
            cmbOutputDevice.SelectedIndex = cmbOutputDevice.FindStringExact(dr("OutputDevice"))
            If IsNumeric(dr("ResolutionX")) Then
                txtResolutionX.Text = dr("ResolutionX")
            Else
                txtResolutionX.Text = sDefaultResolutionX
            End If
            If IsNumeric(dr("ResolutionY")) Then
                txtResolutionY.Text = dr("ResolutionY")
            Else
                txtResolutionY.Text = sDefaultResolutionY
            End If
            If IsNumeric(dr("FileCheck")) Then
                txtFileCheck.Text = dr("FileCheck")
            Else
                txtFileCheck.Text = sDefaultFileCheck
            End If

            LoadSettings = True
        Catch ex As Exception
            LoadSettings = False
        End Try

    End Function

    Private Sub btnSettingsDefault_Click(sender As Object, e As EventArgs) Handles btnSettingsDefault.Click
        SetDefaultSettings()
    End Sub

    ''' <summary>
    ''' The flag is cleared after reloading, because the reload itself raises the change events.
    ''' </summary>
    Private Sub btnSettingsReset_Click(sender As Object, e As EventArgs) Handles btnSettingsReset.Click
        If LoadSettings() = False Then
            SetDefaultSettings()
        End If
        bSettingsChanges = False
    End Sub

    Private Sub btnSettingsSave_Click(sender As Object, e As EventArgs) Handles btnSettingsSave.Click
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Each tick is one second of countdown; starting the timer does not reset iSecondsCountdown.
    ''' </summary>
    Private Sub StartTimer()
        btnTimer.Text = "Stop Timer"
        tmrConversion.Interval = 1000
        tmrConversion.Enabled = True
    End Sub

    Private Sub StopTimer()
        btnTimer.Text = "Start Timer"
        tmrConversion.Enabled = False
    End Sub

    Private Sub tmrConversion_Tick(sender As Object, e As EventArgs) Handles tmrConversion.Tick

        iSecondsCountdown = iSecondsCountdown - 1
        If iSecondsCountdown <= 0 Then
            ' The pass runs on the UI thread; the timer is stopped so counting restarts only after
            ' every pair is done.
            tmrConversion.Stop()
            ' Run conversion work
            For Each row As DataGridViewRow In grdDirectories.Rows
                statlblProgress.Text = "Processing: " & row.Cells(0).Value.ToString
                ' Repaints the status strip by hand so the current folder shows while DirProc
                ' holds the thread.
                statMain.Refresh()
                Dim dpProcess As New DirectoryProcessing()
                dpProcess.DirProc(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString)
            Next
            ' End conversion work
            iSecondsCountdown = iTotalSeconds
            ' History is reread after the pass, then counting starts again from iTotalSeconds.
            LoadHistory()
            tmrConversion.Start()
        End If

        Dim iMin As Integer, iSec As Integer
        Dim sMin As String, sSec As String
        Dim sTimer As String
        ' Shows minutes and two-digit seconds: 125 gives 2 and 5, shown as "2:05". Minutes are not
        ' padded, and right after a pass the full wait shows, for example "5:00", replacing the
        ' processing text.
        iMin = iSecondsCountdown \ 60
        iSec = iSecondsCountdown Mod 60
        sMin = Trim(iMin.ToString)
        sSec = Trim(iSec.ToString)
        If Len(sSec) = 1 Then
            sSec = "0" & sSec
        End If
        sTimer = sMin & ":" & sSec
        statlblProgress.Text = sTimer

    End Sub

    Private Sub btnTimer_Click(sender As Object, e As EventArgs) Handles btnTimer.Click
        ' Toggles on the timer's own Enabled state.
        If tmrConversion.Enabled = True Then
            StopTimer()
        Else
            StartTimer()
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        ' Delete line
        Try
            Dim dtParams As DataTable
            Dim dsParameters As New DataSet("TransferDirectories")

            ' Rereads the file and removes row iSelDirRow, by the same index rule as
            ' SaveTransferDirectories; any error is swallowed without a message.
            dsParameters.ReadXml(sXMLTransferDirectories)
            dtParams = dsParameters.Tables("TransferDirectory")
            ' Delete marks the row as Deleted and WriteXml leaves such rows out; LoadDirectories
            ' then clears the selection.
            dtParams.Rows(iSelDirRow).Delete()
            dsParameters.WriteXml(sXMLTransferDirectories)
            LoadDirectories()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the device file from the grid's non-empty first-column cells, in the grid's sorted
    ''' display order, then rebinds the combo; any error outside the row loop jumps to L1 and ends
    ''' the save silently.
    ''' </summary>
    Private Sub DeviceSave()
        ' Delete everything not needed and save grid
100:
        On Error GoTo L1
110:
        ' An empty grid writes nothing, so the file keeps its last list.
        If grdDevices.RowCount = 0 Then
            Exit Sub
        End If
200:
        Dim dtParams As DataTable
        Dim dr As DataRow
        Dim dsParameters As New DataSet("OutputDevices")

210:
        ' A fresh table replaces the file's contents entirely, so removed and blank rows drop out
        ' on write.
        dtParams = New DataTable("OutputDevice")
220:
        Dim colDevice As New DataColumn("Device", System.Type.GetType("System.String"))
        dtParams.Columns.Add(colDevice)
300:
        Dim sDevice As String

310:
        ' Errors while reading the grid jump to L0, so the rows collected so far are still
        ' written. An empty cell (Nothing or DBNull) reads as "" and is skipped.
        On Error GoTo L0
320:
        For Each RowDevices As DataGridViewRow In grdDevices.Rows
            sDevice = Convert.ToString(RowDevices.Cells(0).Value)
330:
            If sDevice.Length > 0 Then
                dr = dtParams.NewRow
                dr("Device") = sDevice
                dtParams.Rows.Add(dr)
            End If
        Next
L0:
340:
        On Error GoTo L1
        dsParameters.Tables.Add(dtParams)
400:
        dsParameters.WriteXml(sXMLOutputDevices)

        ' Refresh
500:
        ' Only the combo is rebound from the file just written; the grid keeps its own binding.
        LoadDevices()
510:
        ' Reselects the saved device in the rebound combo, as at start: the saved settings are
        ' reloaded, or the defaults applied when there are none.
        If LoadSettings() = False Then SetDefaultSettings()
L1:
999:

    End Sub

    Private Sub grdDevices_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdDevices.CellValueChanged
        ' Skipped while bLoading is set; otherwise every committed cell edit rewrites the whole
        ' device file.
        If bLoading = False Then
            DeviceSave()
        End If
    End Sub

    Private Sub grdDevices_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles grdDevices.RowsRemoved
        ' Removing a row rewrites the file the same way.
        If bLoading = False Then
            DeviceSave()
        End If
    End Sub

    Private Sub tabSettings_Enter(sender As Object, e As EventArgs) Handles tabSettings.Enter
        ' Changes that code made while other tabs were shown, such as DeviceSave's settings
        ' reload, don't count as edits.
        bSettingsChanges = False
    End Sub

    Private Sub tabSettings_Leave(sender As Object, e As EventArgs) Handles tabSettings.Leave
        If bSettingsChanges = True Then
            ' Yes writes the controls to the file; No reloads them from it, discarding the edits.
            If MsgBox("Save changes to settings?", MsgBoxStyle.YesNo, "Settings Changed") = MsgBoxResult.Yes Then
                SaveSettings()
            Else
                LoadSettings()
            End If
        End If
    End Sub


    Private Sub txtTimer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTimer.KeyPress
        ' Only digits and Backspace pass, so no sign or decimal point can be typed; the same
        ' filter guards the two resolution boxes and the file-check box.
        If Char.IsDigit(e.KeyChar) = False Then
            If Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also raised when code sets the text, as LoadSettings and SetDefaultSettings do.
    ''' </summary>
    Private Sub txtTimer_TextChanged(sender As Object, e As EventArgs) Handles txtTimer.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub chkStart_CheckedChanged(sender As Object, e As EventArgs) Handles chkStart.CheckedChanged
        bSettingsChanges = True
    End Sub

    Private Sub txtInputExt_TextChanged(sender As Object, e As EventArgs) Handles txtInputExt.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub chkRemove_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemove.CheckedChanged
        bSettingsChanges = True
    End Sub

    Private Sub txtOutputExt_TextChanged(sender As Object, e As EventArgs) Handles txtOutputExt.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub cmbOutputDevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOutputDevice.SelectedIndexChanged
        bSettingsChanges = True
    End Sub

    Private Sub txtResolutionX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolutionX.KeyPress
        If Char.IsDigit(e.KeyChar) = False Then
            If Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtResolutionX_TextChanged(sender As Object, e As EventArgs) Handles txtResolutionX.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub txtResolutionY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolutionY.KeyPress
        If Char.IsDigit(e.KeyChar) = False Then
            If Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtResolutionY_TextChanged(sender As Object, e As EventArgs) Handles txtResolutionY.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub txtFileCheck_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFileCheck.KeyPress
        If Char.IsDigit(e.KeyChar) = False Then
            If Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtFileCheck_TextChanged(sender As Object, e As EventArgs) Handles txtFileCheck.TextChanged
        bSettingsChanges = True
    End Sub

    Private Sub btnDevicesDefault_Click(sender As Object, e As EventArgs) Handles btnDevicesDefault.Click
        ' Set so the grid rebinding below doesn't run DeviceSave over the file just copied.
        bLoading = True
        ' Overwrites the working device list with the contents of OutputDevicesOriginal.xml.
        System.IO.File.Copy(sXMLOutputDevicesOriginal, sXMLOutputDevices, True)
        LoadDevices()
        LoadDevicesGrid()
        ' Reselects the saved device in the rebound combo.
        LoadSettings()
        bLoading = False
    End Sub

    Private Sub btnDeleteHistory_Click(sender As Object, e As EventArgs) Handles btnDeleteHistory.Click

        Try
            ' File.Delete does not throw when the file is absent; the grid is then bound to an
            ' empty table with no columns.
            System.IO.File.Delete(sXMLHistory)
            Dim dtParams As New DataTable("History")
            grdHistory.DataSource = dtParams
        Catch ex As Exception

        End Try

    End Sub

End Class

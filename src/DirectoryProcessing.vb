' Converts each file with the configured input extension in one directory into a file in another
' directory through ConvertPDF.GSCall, and logs each attempt to an XML history. DirProc reloads
' Settings.xml into the fields before scanning, so every call uses current settings. Each file is
' skipped, converted or reported as an error, and FileProc and SaveHistory do the conversion and
' the logging. Both XML files are relative paths, so they resolve against the process's current
' directory.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Data

Public Class DirectoryProcessing

    Const sXMLSettings As String = "Settings.xml"
    Const sXMLHistory As String = "History.xml"

    Dim sInputExt As String = "pdf"
    Dim sOutputExt As String = "tif"
    Dim sOutputDevice As String = "tiffg4"
    Dim iResolutionX As Integer = 200
    Dim iResolutionY As Integer = 200
    ' Kept negative, as LoadSettings stores it, so the age check looks back from now.
    Dim iFileCheck As Integer = -30
    Dim bRemove As Boolean = False

    ''' <summary>
    ''' Exits before loading settings or logging anything when sInput does not exist.
    ''' </summary>
    Public Sub DirProc(ByVal sInput As String, ByVal sOutput As String)

        Dim sOutFile As String
        Dim sResult As String
        Dim iCount As Integer
        Dim iDot As Integer

        ' Verify that sInput exists
        If Not (Directory.Exists(sInput)) Then Exit Sub

        'Read xml files
        LoadSettings()


        ' Get all pdf files    
        Dim SourceFiles() As String
        Dim sFilter As String
        ' With the default, the filter is "*.pdf".
        sFilter = "*." & Trim(sInputExt)
        SourceFiles = Directory.GetFiles(sInput, sFilter)

        ' With no matches GetFiles returns an empty array, so the bounds are 0 to -1 and the loop
        ' body never runs.
        For iCount = LBound(SourceFiles) To UBound(SourceFiles)
            ' Keeps the path tail after sInput, including any separator. For example, input
            ' "C:\in" with file "C:\in\a.pdf" gives "\a.pdf", so output "C:\out" yields
            ' "C:\out\a.pdf".
            sOutFile = sOutput & Mid(SourceFiles(iCount), Len(sInput) + 1)
            ' Replaces everything after the last dot, so "C:\out\a.pdf" becomes "C:\out\a.tif".
            iDot = InStrRev(sOutFile, ".")
            If iDot > 0 Then
                sOutFile = Mid(sOutFile, 1, iDot) & sOutputExt
            Else
                sOutFile = sOutFile & "." & sOutputExt
            End If

            sResult = ""
            ' Skipped files get no history entry and are retried on every later call.
            If ((File.Exists(sOutFile)) And (Not bRemove)) Then
                ' do nothing if outfile exists and remove is not specified
            ElseIf File.GetLastWriteTime(SourceFiles(iCount)) < DateAdd(DateInterval.Second, iFileCheck, Now()) Then
                ' Reached only when bRemove is on. An existing output is reported rather than
                ' overwritten.
                If File.Exists(sOutFile) Then
                    sResult = "Error: Output file already exists"
                Else
                    If FileProc(SourceFiles(iCount), sOutFile) Then
                        ' Success needs both a True return from FileProc and the output actually
                        ' existing.
                        If File.Exists(sOutFile) Then
                            If bRemove Then
                                File.Delete(SourceFiles(iCount))
                                ' The source counts as removed only if it is gone after Delete.
                                If File.Exists(SourceFiles(iCount)) Then
                                    sResult = "Error: During removal of input files"
                                Else
                                    sResult = sOutFile
                                End If
                            Else
                                sResult = sOutFile
                            End If
                        Else
                            sResult = "Error: Output file not created"
                        End If
                    Else
                        sResult = "Error: During ghostscript conversion"
                    End If
                End If
                SaveHistory(SourceFiles(iCount), sResult)
            End If
        Next iCount

    End Sub

    Private Function FileProc(ByVal sInputFile As String, ByVal sOutputFile As String) As Boolean

        ' A new converter is made per file from the fields as LoadSettings left them.
        Dim gsConverter As New ConvertPDF.GSCall
        gsConverter.OutputFormat = sOutputDevice
        gsConverter.ResolutionX = iResolutionX
        gsConverter.ResolutionY = iResolutionY
        Return gsConverter.Convert(sInputFile, sOutputFile)

    End Function

    ''' <summary>
    ''' A missing file leaves the current values. Any exception is swallowed, so fields assigned
    ''' before the failure keep their new values and the rest keep their old ones.
    ''' </summary>
    Private Sub LoadSettings()
        Try

            Dim drSetting As DataRow
            Dim dtSetting As DataTable
            Dim dsSetting As New DataSet("Settings")

            If File.Exists(sXMLSettings) Then
                dsSetting.ReadXml(sXMLSettings)
                dtSetting = dsSetting.Tables("Setting")
            Else
                Exit Sub
            End If

            ' Only the first Setting row is used.
            drSetting = dtSetting.Rows(0)

            sInputExt = drSetting("InputExt")
            ' Case-insensitive, so "true" and "TRUE" both enable removal.
            If StrComp(drSetting("Remove"), "True", CompareMethod.Text) = 0 Then
                bRemove = True
            Else
                bRemove = False
            End If
            sOutputExt = drSetting("OutputExt")
            sOutputDevice = drSetting("OutputDevice")
            iResolutionX = drSetting("ResolutionX")
            iResolutionY = drSetting("ResolutionY")
            iFileCheck = drSetting("FileCheck")
            ' A configured FileCheck of 45 is stored as -45 for the backward age check.
            iFileCheck = iFileCheck * -1

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rereads the whole history, appends one row and rewrites the file. It returns False on any
    ''' exception, which DirProc ignores.
    ''' </summary>
    Private Function SaveHistory(ByVal sInputFile As String, ByVal sResult As String) As Boolean
        Dim bResult As Boolean
        Try

            Dim drHistory As DataRow
            Dim dtHistory As DataTable
            Dim dsHistory As New DataSet("History")

            If File.Exists(sXMLHistory) Then
                dsHistory.ReadXml(sXMLHistory)
                dtHistory = dsHistory.Tables("History")
            Else
                dtHistory = New DataTable("History")
                Dim dcDate = New DataColumn( _
                    "Date", Type.GetType("System.String"))
                Dim dcInput = New DataColumn( _
                    "Input", Type.GetType("System.String"))
                Dim dcResult = New DataColumn( _
                    "Result", Type.GetType("System.String"))

                dtHistory.Columns.Add(dcDate)
                dtHistory.Columns.Add(dcInput)
                dtHistory.Columns.Add(dcResult)
            End If

            drHistory = dtHistory.NewRow()
            ' "g" gives the general short date and time in the current culture.
            drHistory.Item("Date") = Format(Now, "g")
            drHistory.Item("Input") = sInputFile
            drHistory.Item("Result") = sResult

            dtHistory.Rows.Add(drHistory)
            ' A loaded table already belongs to dsHistory, so only a new one is added.
            If Not (File.Exists(sXMLHistory)) Then
                dsHistory.Tables.Add(dtHistory)
            End If
            dsHistory.WriteXml(sXMLHistory)
            bResult = True

        Catch ex As Exception
            bResult = False
        End Try

        Return bResult
    End Function
End Class

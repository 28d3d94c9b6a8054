Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's XML files are relative names, so every test works in its own empty folder made
''' the current directory, holding the device lists shipped beside the program.
''' </summary>
Module Helpers

    ''' <summary>
    ''' Each test gets a fresh folder with a random name under the temp path, so files from earlier
    ''' tests cannot leak in. Because this changes the process-wide current directory, parallel test
    ''' runs are disabled for the assembly.
    ''' </summary>
    Function NewWorkFolder() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "ic-" & Path.GetRandomFileName())
        Directory.CreateDirectory(sDir)
        For Each sFile As String In {"OutputDevices.xml", "OutputDevicesOriginal.xml"}
            ' The device lists are expected next to the test binaries in the base directory. A
            ' missing one makes File.Copy throw before the test starts.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sFile), Path.Combine(sDir, sFile))
        Next
        Environment.CurrentDirectory = sDir
        Return sDir
    End Function

    Function NewFolder(sName As String) As String
        ' The path is relative to the current directory, so call this after NewWorkFolder. It
        ' returns the full path for use in settings and folder pairs.
        Return Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, sName)).FullName
    End Function

    ''' <summary>
    ''' Every value is written as text, so a test can store values that are not numbers. The default
    ''' File Checks of 10 seconds differs from the form's own default of 30.
    ''' </summary>
    Sub WriteSettings(Optional sTimer As String = "5", Optional sStart As String = "False",
                      Optional sRemove As String = "False", Optional sOutputExt As String = "tif",
                      Optional sDevice As String = "tiffg4", Optional sResolutionX As String = "200",
                      Optional sResolutionY As String = "200", Optional sFileCheck As String = "10")
        Dim xSettings = <Settings>
                            <Setting>
                                <Timer><%= sTimer %></Timer>
                                <Start><%= sStart %></Start>
                                <InputExt>pdf</InputExt>
                                <Remove><%= sRemove %></Remove>
                                <OutputExt><%= sOutputExt %></OutputExt>
                                <OutputDevice><%= sDevice %></OutputDevice>
                                <ResolutionX><%= sResolutionX %></ResolutionX>
                                <ResolutionY><%= sResolutionY %></ResolutionY>
                                <FileCheck><%= sFileCheck %></FileCheck>
                            </Setting>
                        </Settings>
        xSettings.Save("Settings.xml")
    End Sub

    Sub WriteDirectories(ParamArray sPairs() As String)
        Dim xPairs = <TransferDirectories/>
        ' The arguments are taken in pairs, input then output. An odd count would index past the
        ' end of the array.
        For i As Integer = 0 To sPairs.Length - 1 Step 2
            xPairs.Add(<TransferDirectory><Input><%= sPairs(i) %></Input><Output><%= sPairs(i + 1) %></Output></TransferDirectory>)
        Next
        xPairs.Save("TransferDirectories.xml")
    End Sub

    Function Values(sFile As String, sElement As String) As String()
        Return XDocument.Load(sFile).Descendants(sElement).Select(Function(x) x.Value).ToArray()
    End Function

    ''' <summary>
    ''' A one-page PDF of 200 x 100 points with one line on it, last written a minute ago so that
    ''' it is older than the File Checks seconds.
    ''' </summary>
    Sub WritePdf(sFile As String)
        ' The objects are numbered 1 to 4 in array order, which the references such as "2 0 R" and
        ' "4 0 R" depend on. The stream Length of 17 is the length of "0 0 m 200 100 l S".
        Dim sObjects() As String = {
            "<</Type/Catalog/Pages 2 0 R>>",
            "<</Type/Pages/Kids[3 0 R]/Count 1>>",
            "<</Type/Page/Parent 2 0 R/MediaBox[0 0 200 100]/Contents 4 0 R/Resources<<>>>>",
            "<</Length 17>>stream" & vbLf & "0 0 m 200 100 l S" & vbLf & "endstream"}
        Dim sPdf As String = "%PDF-1.4" & vbLf
        Dim sXref As String = "0000000000 65535 f " & vbLf
        For i As Integer = 0 To sObjects.Length - 1
            ' Each object's xref offset is the document's length just before the object is
            ' appended, padded to ten digits. For example, object 1 starts at 9, the length of
            ' "%PDF-1.4" plus its newline.
            sXref &= sPdf.Length.ToString("0000000000") & " 00000 n " & vbLf
            sPdf &= (i + 1) & " 0 obj" & vbLf & sObjects(i) & vbLf & "endobj" & vbLf
        Next
        ' The right side is evaluated before the assignment, so startxref gets the offset where
        ' "xref" begins. Size counts the four objects plus the free entry 0.
        sPdf &= "xref" & vbLf & "0 " & (sObjects.Length + 1) & vbLf & sXref &
            "trailer" & vbLf & "<</Size " & (sObjects.Length + 1) & "/Root 1 0 R>>" & vbLf &
            "startxref" & vbLf & sPdf.Length & vbLf & "%%EOF" & vbLf
        ' The content is all ASCII, and WriteAllText writes UTF-8 without a byte-order mark, so
        ' the character offsets above are also byte offsets.
        File.WriteAllText(sFile, sPdf)
        File.SetLastWriteTime(sFile, Now.AddMinutes(-1))
    End Sub

    Function OpenForm() As Main
        Dim frmMain As New Main()
        frmMain.Show()
        ' DoEvents runs the messages queued by Show, so the form has finished loading before a
        ' test reads its controls.
        Application.DoEvents()
        Return frmMain
    End Function

    ''' <summary>
    ''' Pumps the form's messages, so its timer ticks, until bDone holds or a minute has passed.
    ''' </summary>
    Sub PumpUntil(bDone As Func(Of Boolean))
        Dim dtEnd As Date = Now.AddMinutes(1)
        ' The condition is checked before each pump. After the minute runs out, the caller's own
        ' assertions report the failure.
        Do Until bDone() OrElse Now > dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

End Module

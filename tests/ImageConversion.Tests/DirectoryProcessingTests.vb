Imports System.IO

Public Class DirectoryProcessingTests

    ''' <summary>
    ''' Collects every Result element of History.xml in the current directory, or returns an empty
    ''' array when no conversion has been recorded yet, so a test can compare against it before any
    ''' history exists.
    ''' </summary>
    Private Shared Function Results() As String()
        If Not File.Exists("History.xml") Then Return {}
        Return Values("History.xml", "Result")
    End Function

    <Fact>
    Public Sub ConvertsThroughGhostscriptWithTheSetDeviceAndResolution()
        NewWorkFolder()
        Dim sIn As String = NewFolder("in"), sOut As String = NewFolder("out")
        ' X and Y get different resolutions, so an image with its axes swapped would fail the size
        ' check below.
        WriteSettings(sOutputExt:="png", sDevice:="png16m", sResolutionX:="144", sResolutionY:="72")
        WritePdf(Path.Combine(sIn, "a.pdf"))
        Dim sPng As String = Path.Combine(sOut, "a.png")

        Dim dpProcess As New DirectoryProcessing()
        dpProcess.DirProc(sIn, sOut)

        Dim bytPng() As Byte = File.ReadAllBytes(sPng)
        ' PNG dimensions are big-endian 32-bit values from byte 16. Width: 200 points at 144 dpi
        ' is 200 / 72 * 144 = 400 = 1 * 256 + 144. Height: 100 points at 72 dpi is 100.
        Assert.Equal("PNG", Text.Encoding.ASCII.GetString(bytPng, 1, 3))
        ' Width and height of a 200 x 100 point page at 144 x 72 dots per inch.
        Assert.Equal({0, 0, 1, 144, 0, 0, 0, 100}, bytPng.Skip(16).Take(8).Select(Function(b) CInt(b)))
        Assert.Equal({sPng}, Results())

        ' Without Remove an existing output marks the file done: no second entry.
        dpProcess.DirProc(sIn, sOut)
        Assert.Equal({sPng}, Results())
    End Sub

    <Fact>
    Public Sub RemoveDeletesConvertedInputsAndRefusesExistingOutputs()
        NewWorkFolder()
        Dim sIn As String = NewFolder("in"), sOut As String = NewFolder("out")
        WriteSettings(sRemove:="true")
        WritePdf(Path.Combine(sIn, "a.pdf"))
        WritePdf(Path.Combine(sIn, "b.pdf"))
        ' A b.tif already in the output folder makes b.pdf's conversion be refused, so with Remove
        ' on, only a.pdf is deleted from the input folder.
        File.WriteAllText(Path.Combine(sOut, "b.tif"), "older")

        Dim dpProcess As New DirectoryProcessing()
        dpProcess.DirProc(sIn, sOut)

        Assert.Equal("II*", File.ReadAllText(Path.Combine(sOut, "a.tif")).Substring(0, 3))
        Assert.False(File.Exists(Path.Combine(sIn, "a.pdf")))
        Assert.True(File.Exists(Path.Combine(sIn, "b.pdf")))
        ' Both sides are sorted, so the order of the two history entries does not matter. The
        ' refused file records an error message in place of an output path.
        Assert.Equal({Path.Combine(sOut, "a.tif"), "Error: Output file already exists"}, Results().OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub RecentUnreadableAndMissingInputsAreNotConverted()
        NewWorkFolder()
        Dim sIn As String = NewFolder("in"), sOut As String = NewFolder("out")
        WritePdf(Path.Combine(sIn, "recent.pdf"))
        File.SetLastWriteTime(Path.Combine(sIn, "recent.pdf"), Now)

        ' Without Settings.xml the default File Checks of 30 seconds hold a file being written.
        Dim dpProcess As New DirectoryProcessing()
        dpProcess.DirProc(sIn, sOut)
        ' A missing input folder must neither throw out of DirProc nor write History.xml.
        dpProcess.DirProc(Path.Combine(sIn, "missing"), sOut)
        Assert.False(File.Exists("History.xml"))

        WriteSettings(sFileCheck:="600")
        File.WriteAllText(Path.Combine(sIn, "x.pdf"), "not a pdf")
        ' Dated an hour back, x.pdf passes the 600-second check, while recent.pdf, written just
        ' now, is still held back.
        File.SetLastWriteTime(Path.Combine(sIn, "x.pdf"), Now.AddHours(-1))

        dpProcess.DirProc(sIn, sOut)
        ' Only one entry appears, because recent.pdf is skipped and not recorded as an error.
        Assert.Equal({"Error: During ghostscript conversion"}, Results())
        Assert.False(File.Exists(Path.Combine(sOut, "recent.tif")))

        ' Ghostscript still converts after a failed run.
        WritePdf(Path.Combine(sIn, "z.pdf"))
        File.SetLastWriteTime(Path.Combine(sIn, "z.pdf"), Now.AddHours(-1))
        dpProcess.DirProc(sIn, sOut)
        Assert.True(File.Exists(Path.Combine(sOut, "z.tif")))
    End Sub

End Class

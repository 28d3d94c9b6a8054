Imports System.Runtime.InteropServices

Namespace ConvertPDF

    ''' <summary>
    ''' Converts a file into an image through Ghostscript's C API in gsdll32.dll. Under Mono the
    ''' program's config file maps that name to the system's libgs.
    ''' </summary>
    Public Class GSCall

        Const iErrorQuit As Integer = -101

        Public OutputFormat As String = "tiffg4"
        Public ResolutionX As Integer = 200
        Public ResolutionY As Integer = 200

        <DllImport("gsdll32.dll")>
        Private Shared Function gsapi_new_instance(ByRef pInstance As IntPtr, ByVal pCallerHandle As IntPtr) As Integer
        End Function

        <DllImport("gsdll32.dll")>
        Private Shared Function gsapi_init_with_args(ByVal pInstance As IntPtr, ByVal iArgc As Integer, ByVal sArgv() As String) As Integer
        End Function

        <DllImport("gsdll32.dll")>
        Private Shared Function gsapi_exit(ByVal pInstance As IntPtr) As Integer
        End Function

        <DllImport("gsdll32.dll")>
        Private Shared Sub gsapi_delete_instance(ByVal pInstance As IntPtr)
        End Sub

        ''' <summary>
        ''' Returns True only when Ghostscript reports success for the whole run.
        ''' </summary>
        Public Function Convert(ByVal sInputFile As String, ByVal sOutputFile As String) As Boolean
            Dim pInstance As IntPtr = IntPtr.Zero
            Dim sArgs() As String = {"gs", "-dNOPAUSE", "-dBATCH", "-dSAFER", _
                "-sDEVICE=" & OutputFormat, _
                "-r" & ResolutionX & "x" & ResolutionY, _
                "-sOutputFile=" & sOutputFile, sInputFile}

            If gsapi_new_instance(pInstance, IntPtr.Zero) < 0 Then Return False
            Try
                Dim iCode As Integer = gsapi_init_with_args(pInstance, sArgs.Length, sArgs)
                Dim iExit As Integer = gsapi_exit(pInstance)
                Return (iCode = 0 OrElse iCode = iErrorQuit) AndAlso iExit = 0
            Finally
                gsapi_delete_instance(pInstance)
            End Try
        End Function

    End Class

End Namespace

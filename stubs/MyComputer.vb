' Stand-in (not part of the program), compiled into it off Windows only (src/ZAManager.vbproj): two
' members of Visual Basic's My.Computer that Mono's runtime can't run. Network.DownloadFile with its
' progress window dies in Mono's MyProgressDialog, so the download runs without it; Mono's clipboard
' can't hand images to or from other programs, so Clipboard talks to the X clipboard through xclip.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly NetworkStandIn As New NetworkWithoutProgress
        Private ReadOnly ClipboardStandIn As New ClipboardThroughXclip

        Public Shadows ReadOnly Property Network As NetworkWithoutProgress
            Get
                Return NetworkStandIn
            End Get
        End Property

        Public Shadows ReadOnly Property Clipboard As ClipboardThroughXclip
            Get
                Return ClipboardStandIn
            End Get
        End Property
    End Class

    Friend Class NetworkWithoutProgress
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Overloads Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String, showUI As Boolean, connectionTimeout As Integer, overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class

    Friend Class ClipboardThroughXclip

        ''' <summary>
        ''' Runs xclip on the clipboard selection and returns what it wrote (Nothing when it failed). The
        ''' program's own messages go on meanwhile: it may own the clipboard itself and must answer.
        ''' </summary>
        Private Function Xclip(Arguments As String, Optional Input As Byte() = Nothing) As Byte()
            Dim P As New Process
            P.StartInfo = New ProcessStartInfo("xclip", "-selection clipboard " & Arguments) With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
            P.Start()
            Dim Output As New IO.MemoryStream
            Dim Reading = P.StandardOutput.BaseStream.CopyToAsync(Output)
            If Input IsNot Nothing Then P.StandardInput.BaseStream.Write(Input, 0, Input.Length)
            P.StandardInput.Close()
            Do Until P.WaitForExit(10)
                Application.DoEvents()
            Loop
            ' With -i, xclip leaves a copy of itself serving the clipboard that holds the pipes open.
            If Input IsNot Nothing Then Return Nothing
            Reading.Wait()
            Return If(P.ExitCode = 0, Output.ToArray(), Nothing)
        End Function

        Private Function Offers(ParamArray Wanted As String()) As Boolean
            Dim Targets As Byte() = Xclip("-t TARGETS -o")
            Return Targets IsNot Nothing AndAlso Text.Encoding.ASCII.GetString(Targets).Split(ControlChars.Lf).Intersect(Wanted).Any()
        End Function

        Public Function ContainsText() As Boolean
            Return Offers("UTF8_STRING", "STRING")
        End Function

        Public Function ContainsImage() As Boolean
            Return Offers("image/png")
        End Function

        Public Function GetText() As String
            If Not ContainsText() Then Return ""
            Return Text.Encoding.UTF8.GetString(If(Xclip("-o"), New Byte() {}))
        End Function

        Public Function GetImage() As Image
            If Not ContainsImage() Then Return Nothing
            Return Image.FromStream(New IO.MemoryStream(Xclip("-t image/png -o")))
        End Function

        Public Sub SetText(Value As String)
            Xclip("-i", Text.Encoding.UTF8.GetBytes(Value))
        End Sub

        Public Sub SetImage(Value As Image)
            Dim Png As New IO.MemoryStream
            Value.Save(Png, Imaging.ImageFormat.Png)
            Xclip("-t image/png -i", Png.ToArray())
        End Sub

        Public Sub Clear()
            SetText("")
        End Sub
    End Class

End Namespace

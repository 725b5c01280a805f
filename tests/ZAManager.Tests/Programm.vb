Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Shared setup: one UI thread for every form, and the program started as a user starts it, in the
''' temporary home that tests/run.sh gives the test run.
''' </summary>
Public Module Programm
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim T As New Thread(Sub()
                                For Each Job As Action In Work.GetConsumingEnumerable()
                                    Job()
                                Next
                            End Sub)
        T.IsBackground = True
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Return T
    End Function

    ''' <summary>Runs Body on the UI thread; its failure, or a minute without an end, fails the test.</summary>
    Public Sub Run(Body As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     Done.Set()
                 End Sub)
        If Not Done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("A window is still waiting for an answer.")
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Lets the forms handle their messages and timers for a while.</summary>
    Public Sub Pump(Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(20)
        Loop While Now < Until
    End Sub

    ''' <summary>Closes every form, empties the clipboard and the app-data folder.</summary>
    Public Sub Reset()
        With ZAManager.My.MyProject.Forms
            .Bestätigung = Nothing : .BildBest = Nothing : .Crypt = Nothing : .EnCryptPW = Nothing
            .ShortZA = Nothing : .Suche = Nothing : .Info = Nothing : .Main = Nothing
        End With
        If Directory.Exists(AppDataPath) Then Directory.Delete(AppDataPath, True)
        Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Starts the program anew as the application framework does: the shared state of a new process,
    ''' then Main made, loaded and shown.
    ''' </summary>
    Public Function StartMain() As ZAManager.Main
        ZAManager.My.MyProject.Forms.Main = Nothing
        Pump(100)
        ClearPic1() : ClearPic2() : ClearPic3() : ClearPic4() : ClearPic5() : ClearPic6()
        Array.Clear(PicChecksum, 0, PicChecksum.Length)
        CryptPW = Nothing : Restarted = False : SkipConfirm = False : Auswahl = Nothing
        Dim M As ZAManager.Main = ZAManager.My.MyProject.Forms.Main
        M.Show()
        Pump(300)
        Return M
    End Function

    ''' <summary>The user's click on the tray icon, which shows the main window.</summary>
    Public Sub ClickTrayIcon(M As ZAManager.Main)
        CallPrivate(M, "Ico_Click", M.Ico, EventArgs.Empty)
        Pump(100)
    End Sub

    ''' <summary>The entries of Main's text list, top first.</summary>
    Public Function Items(M As ZAManager.Main) As String()
        Return M.Ausgabe.Items.Cast(Of String)().ToArray()
    End Function

    Public Sub WriteConfig(Lines As String)
        Directory.CreateDirectory(AppDataPath)
        File.WriteAllText(AppDataPath & "\config.zam", Lines)
    End Sub

    ''' <summary>Answers the next modal window (a MsgBox or a dialog) once it is open.</summary>
    Public Sub Answer(Reply As Action(Of Form))
        Dim Tick As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Tick.Tick, Sub()
                                  ' A dialog closed after ShowDialog stays open, hidden, with Modal set.
                                  Dim Open = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(F) F.Modal And F.Visible)
                                  If Open IsNot Nothing Then
                                      Tick.Dispose()
                                      Reply(Open)
                                  End If
                              End Sub
        Tick.Start()
    End Sub

    Public Sub AnswerWith(Result As DialogResult)
        Answer(Sub(F) F.DialogResult = Result)
    End Sub

    ''' <summary>Calls a private method of the program, such as Main.SaveTextList.</summary>
    Public Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Private Function Descendants(Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(C) {C}.Concat(Descendants(C)))
    End Function

    ''' <summary>Types a file name into the next file dialog and confirms it; AndThen runs just before.</summary>
    Public Sub ChooseFile(FileName As String, Optional AndThen As Action = Nothing)
        Answer(Sub(Dialog)
                   Dim All = Descendants(Dialog).ToList()
                   All.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   If AndThen IsNot Nothing Then AndThen()
                   All.OfType(Of Button)().First(Function(B) B.Text = "Save" Or B.Text = "Open").PerformClick()
               End Sub)
    End Sub

    ''' <summary>Runs a command as another program on the display would, while the forms go on answering; returns its output.</summary>
    Public Function Command(FileName As String, Arguments As String) As Byte()
        Dim P = Process.Start(New ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Output As New MemoryStream
        Dim Reading = P.StandardOutput.BaseStream.CopyToAsync(Output)
        Do Until P.WaitForExit(10)
            Application.DoEvents()
        Loop
        ' xclip -i leaves a copy of itself serving the clipboard, which keeps the output open.
        If Not Arguments.Contains(" -i") Then Reading.Wait()
        Return Output.ToArray()
    End Function

    ''' <summary>The text on the clipboard, as another program reads it.</summary>
    Public Function ClipboardText() As String
        Return Text.Encoding.UTF8.GetString(Command("xclip", "-selection clipboard -o"))
    End Function

    ''' <summary>A key pressed by the user in the window of Target.</summary>
    Public Sub PressKey(Target As Form, Key As String)
        Command("xdotool", "key --window " & Target.Handle.ToInt64() & " " & Key)
        Pump(200)
    End Sub
End Module

' Holds program-wide state that the forms share: the chosen entry text, the program name, folder
' paths under the user's application data and pictures folders, version strings and flags. Each
' version string builds on the one before it, so version 2.5 build 7 revision 3 gives 2.5, then
' 2.5.7, then 2.5.7.3. Six memory streams hold picture data, and each ClearPic routine disposes
' its stream and puts a new empty one in its place.
Imports System.IO
Module Variablen

    Public Auswahl As String
    Public PrgName = My.Application.Info.Title
    Public AppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\melbetro.de\ZA-Manager"
    Public PicSavePath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) & "\ZA-Manager Screenshots"
    Public PicSaveBack As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 5, so it has six entries, indices 0 to 5.
    ''' </summary>
    Public PicChecksum(5) As String
    Public Restarted As Boolean = False
    Public CryptPW As String = Nothing
    Public AppVersTitle As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
    Public AppVers As String = AppVersTitle & "." & My.Application.Info.Version.Build
    Public AppVersInfo As String = AppVers & "." & My.Application.Info.Version.Revision
    Public SkipConfirm As Boolean = False
    Public DebugLog As Boolean = True

    Public Pic1 As New MemoryStream
    Public Pic2 As New MemoryStream
    Public Pic3 As New MemoryStream
    Public Pic4 As New MemoryStream
    Public Pic5 As New MemoryStream
    Public Pic6 As New MemoryStream

    ''' <summary>
    ''' The variable is replaced, so code that kept the old stream object now holds a disposed
    ''' stream and must read Pic1 again.
    ''' </summary>
    Public Sub ClearPic1()
        Pic1.Dispose()
        Pic1 = New MemoryStream
    End Sub
    Public Sub ClearPic2()
        Pic2.Dispose()
        Pic2 = New MemoryStream
    End Sub
    Public Sub ClearPic3()
        Pic3.Dispose()
        Pic3 = New MemoryStream
    End Sub
    Public Sub ClearPic4()
        Pic4.Dispose()
        Pic4 = New MemoryStream
    End Sub
    Public Sub ClearPic5()
        Pic5.Dispose()
        Pic5 = New MemoryStream
    End Sub
    Public Sub ClearPic6()
        Pic6.Dispose()
        Pic6 = New MemoryStream
    End Sub

End Module

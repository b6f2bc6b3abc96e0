''' <summary>
''' Runs a test in a new working folder holding the files the program reads there, so no path
''' reaches a MsgBox.
''' </summary>
Public Class TestFolder
    Implements IDisposable

    ''' <summary>
    ''' Captured before the constructor changes the working folder, so Dispose can return to it.
    ''' </summary>
    Private ReadOnly _Previous As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' A new GUID per instance keeps each test's folder apart.
    ''' </summary>
    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bookshelf-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Settings are saved first so their file paths exist. Then the image folder, an empty user
    ''' data file and the shelf CSV (header plus given lines) are written. Only then are the globals
    ''' reloaded from them.
    ''' </summary>
    Public Sub New(Optional ByVal BookLines As String() = Nothing)
        Directory.CreateDirectory(Path)
        Directory.SetCurrentDirectory(Path)
        Dim config As New SettingsClass
        config.SaveSattings()
        Directory.CreateDirectory(config.FilePath.StoreImagesFolderPath)
        File.WriteAllText(config.FilePath.UserDataCSVPath, "")
        Dim lines As New List(Of String) From {BookShelfClass.FieldName}
        If BookLines IsNot Nothing Then lines.AddRange(BookLines)
        ' The shelf file is written in Shift-JIS, not the default encoding of WriteAllLines.
        File.WriteAllLines(config.FilePath.BookShelfCSVPath, lines, Text.Encoding.GetEncoding("Shift-JIS"))
        SystemConfig = New SettingsClass
        SystemConfig.LoadSetiings()
        BookShelf = New BookShelfClass
        BookShelf.LoadBooksData()
        UserData = New UserDatasClass(SystemConfig.FilePath.UserDataCSVPath)
        ' Cleared so series built by an earlier test are not reused.
        SeriesSet = Nothing
    End Sub

    ''' <summary>A book line as ConvertBookClassToCSVLine writes it.</summary>
    Public Shared Function BookLine(ByVal Serial As Integer, ByVal ISBN As ULong, ByVal Title As String, ByVal Kana As String, ByVal Price As Integer, ByVal Author As String, ByVal Publisher As String, Optional ByVal DetailURL As String = "") As String
        ' Every field the tests vary is overwritten, so the constructor argument has no effect on
        ' the line.
        Dim b As New BookClass(0)
        b.SerialNumber = Serial : b.ISBNCode = ISBN : b.Title = Title : b.TitleKana = Kana
        b.Price = Price : b.Author = Author : b.Publisher = Publisher : b.DetailURL = DetailURL
        Return New BookShelfClass().ConvertBookClassToCSVLine(b)
    End Function

    Private Shared Server As StandInServer
    Public Const StandInSite As String = "http://127.0.0.1:18089"

    ''' <summary>Starts the stand-in server once and points the settings at it.</summary>
    Public Shared Sub UseStandIn()
        ' The server is shared by all instances and started on the first call only; later calls
        ' just set the URLs again.
        If Server Is Nothing Then
            Server = New StandInServer(18089)
            Server.Start()
        End If
        SystemConfig.strRakutenAPIURL = StandInSite & "/rws/3.0/rest?"
        SystemConfig.strAmazonAPIURL = StandInSite & "/onca/xml"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The folder is left before the recursive delete, so it is not the current directory while
        ' it and its files are removed.
        Directory.SetCurrentDirectory(_Previous)
        Directory.Delete(Path, True)
    End Sub
End Class

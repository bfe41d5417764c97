' Stand-in for the program's update server (appsite.example and www.appsite.example), which
' this machine cannot reach. It listens on 127.0.0.1 and the program reaches it through
' http_proxy. It answers applatest.txt, dblatest.txt and the database download from the files in
' serverdata beside it, and anything else with 404. The database it sends is built at start from
' serverdata\asset.sql, encrypted with the same password text as OpenAssetDB.
Imports System.Data.SQLite
Imports System.IO
Imports System.Net
Imports System.Threading

Public Module UpdateServer
    Private ReadOnly Answers As New Dictionary(Of String, String) From {
        {"appsite.example/updates/applatest.txt", "applatest.txt"},
        {"appsite.example/updates/dblatest.txt", "dblatest.txt"},
        {"www.appsite.example/index.php?option=com_jdownloads&Itemid=56&view=finish&cid=6&catid=3", "asset.db"}}

    Public Sub Main(ByVal args As String())
        Dim Port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        Start(Port)
        Console.WriteLine("Update server stand-in listening on port " & Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Builds asset.db, then answers requests on a background thread until the process ends.
    ''' </summary>
    Public Function Start(ByVal Port As Integer) As HttpListener
        Dim DataDir As String = Path.Combine(Path.GetDirectoryName(GetType(UpdateServer).Assembly.Location), "serverdata")
        BuildAssetDB(Path.Combine(DataDir, "asset.sql"), Path.Combine(DataDir, "asset.db"))
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://*:" & Port & "/")
        Listener.Start()
        Dim Worker As New Thread(Sub() Serve(Listener, DataDir))
        Worker.IsBackground = True
        Worker.Start()
        Return Listener
    End Function

    Public Sub BuildAssetDB(ByVal SqlFile As String, ByVal DbFile As String)
        If File.Exists(DbFile) Then File.Delete(DbFile)
        Using Connection As New SQLiteConnection("Data Source=" & DbFile & ";")
            Connection.SetPassword("<ASSET_DB_PASSWORD>")
            Connection.Open()
            Using Command As SQLiteCommand = Connection.CreateCommand()
                Command.CommandText = File.ReadAllText(SqlFile)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Sub Serve(ByVal Listener As HttpListener, ByVal DataDir As String)
        While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim Name As String = Nothing
            Answers.TryGetValue(Context.Request.Url.Host.ToLowerInvariant() & Context.Request.Url.PathAndQuery, Name)
            Try
                If Name Is Nothing OrElse Not File.Exists(Path.Combine(DataDir, Name)) Then
                    Context.Response.StatusCode = 404
                Else
                    Dim Body As Byte() = File.ReadAllBytes(Path.Combine(DataDir, Name))
                    Context.Response.ContentLength64 = Body.Length
                    Context.Response.OutputStream.Write(Body, 0, Body.Length)
                End If
                Context.Response.Close()
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End While
    End Sub
End Module

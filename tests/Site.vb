Imports System.Net
Imports System.Net.Sockets

'   A copy of the built site (src/) on a fresh database made from the schema, served by start.sh on a free loopback port.
'   The tests' own data layer works on the same database.
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' Ends with "/", so page names are appended to it directly.
    ''' </summary>
    Public ReadOnly Url As String
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Server As Process

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries one folder at a time until it reaches the folder that
        ' holds start.sh.
        Do Until File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Process.Start("cp", "-r " & Path.Combine(root, "src") & " " & Folder).WaitForExit()
        ' Removing the copied obj folder and CAS.db means the server cannot start on data left
        ' over from the source tree.
        Directory.Delete(Path.Combine(Folder, "obj"), True)
        File.Delete(Path.Combine(Folder, "App_Data", "CAS.db"))
        ' Points this process's DataDirectory at the copy's App_Data, which the tests' own data
        ' layer shares with the server.
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.Combine(Folder, "App_Data"))

        ' Port 0 lets the system choose a free port. The listener is stopped straight away so that
        ' start.sh can bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Url = "http://127.0.0.1:" & port & "/"
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "start.sh")) With {.UseShellExecute = False}
        start.EnvironmentVariables("SITE") = Folder
        start.EnvironmentVariables("PORT") = port.ToString
        start.EnvironmentVariables("NO_BUILD") = "1"
        Server = Process.Start(start)

        ' Polls ErrorForm.aspx every 250 ms. After 60 seconds the When filter no longer catches
        ' the WebException, so the constructor throws.
        Dim deadline As Date = Now.AddSeconds(60)
        Do
            Try
                Call New WebClient().DownloadString(Url & "ErrorForm.aspx")
                Exit Do
            Catch ex As WebException When Now < deadline
                Threading.Thread.Sleep(250)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills the bash process that start.sh runs in, and waits up to 10 seconds before it
        ' deletes the copied folder.
        Process.Start("kill", Server.Id.ToString).WaitForExit()
        Server.WaitForExit(10000)
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' xUnit builds one Site for every test class in the "Site" collection and runs those classes one
''' after another, so they all share one server and one database.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

' Drives Form1 as a user does without showing it, so the licence check runs only where a test
' calls Form1_Load: handlers, controls and state by reflection, modal boxes and dialogs answered
' by a timer, sitemaps served by an HttpListener.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Drive

    Const Flags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ' A control or a private field of the form.
    Public Function Part(f As Form1, name As String) As Object
        Dim p = GetType(Form1).GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(f)
        Return GetType(Form1).GetField(name, Flags).GetValue(f)
    End Function

    Public Sub SetPart(f As Form1, name As String, value As Object)
        GetType(Form1).GetField(name, Flags).SetValue(f, value)
    End Sub

    Public Sub Run(f As Form1, name As String, ParamArray args() As Object)
        GetType(Form1).GetMethod(name, Flags).Invoke(f, args)
    End Sub

    Public Sub Click(f As Form1, handler As String)
        Run(f, handler, f, EventArgs.Empty)
    End Sub

    ' Mono keeps a control's own Visible flag here; Visible also asks the form, which is not shown.
    Public Function Shown(c As Control) As Boolean
        Return GetType(Control).GetField("is_visible", Flags).GetValue(c)
    End Function

    ' Runs act while a timer clicks, in each box or dialog that opens, the first button named in
    ' answers ("OK" if none). Returns the texts of the message boxes.
    Public Function Answering(act As Action, ParamArray answers() As String) As List(Of String)
        If answers.Length = 0 Then answers = {"OK"}
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList
                                       Dim button = Buttons(box).FirstOrDefault(Function(b) answers.Contains(b.Text))
                                       If button Is Nothing Then Continue For
                                       Dim text = box.GetType.GetField("msgbox_text", Flags)
                                       If text IsNot Nothing Then texts.Add(text.GetValue(box))
                                       button.PerformClick()
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return texts
    End Function

    Private Iterator Function Buttons(c As Control) As IEnumerable(Of Button)
        For Each child As Control In c.Controls
            If TypeOf child Is Button Then Yield child
            For Each b In Buttons(child)
                Yield b
            Next
        Next
    End Function

    Public Sub Browse(f As Form1, folder As String)
        Part(f, "FolderBrowserDialog1").SelectedPath = folder
        Answering(Sub() Click(f, "Button6_Click"))
    End Sub

    Public Sub WaitFor(done As Func(Of Boolean))
        Dim until = Now.AddSeconds(20)
        While Not done() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(done())
    End Sub

    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)).FullName
    End Function

    Public Function Sitemap(ParamArray locs() As String) As String
        Return "<?xml version=""1.0""?><urlset>" & String.Concat(locs.Select(Function(l) "<url><loc>" & l & "</loc></url>")) & "</urlset>"
    End Function

End Module

' Serves its routes (path -> body) on a free port of this machine and 404 for any other path,
' keeping the address of each request. As a proxy it answers the absolute addresses sent to it.
Public Class Site
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Address As String
    Private ReadOnly routes As New Dictionary(Of String, Byte())
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Address = "127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        listener.Prefixes.Add("http://*:" & Address.Split(":")(1) & "/")
        listener.Start()
        listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://" & Address
        End Get
    End Property

    Public Sub Serve(path As String, content As String)
        Dim body = System.Text.Encoding.UTF8.GetBytes(content)
        If path.EndsWith(".gz") Then
            Dim packed As New MemoryStream
            Using zip As New Compression.GZipStream(packed, Compression.CompressionMode.Compress)
                zip.Write(body, 0, body.Length)
            End Using
            body = packed.ToArray
        End If
        SyncLock routes
            routes(path) = body
        End SyncLock
    End Sub

    Public Sub Clear()
        SyncLock routes
            routes.Clear()
        End SyncLock
    End Sub

    Private Sub Answer(result As IAsyncResult)
        Dim c As HttpListenerContext
        Try
            c = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Answer, Nothing)
        Catch ex As Exception
            Return
        End Try
        Dim body As Byte() = Nothing
        SyncLock routes
            Seen.Add(c.Request.RawUrl)
            routes.TryGetValue(c.Request.Url.AbsolutePath, body)
        End SyncLock
        If body Is Nothing Then
            c.Response.StatusCode = 404
        Else
            c.Response.OutputStream.Write(body, 0, body.Length)
        End If
        c.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub

End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading.Tasks
Imports Newtonsoft.Json

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's data file pointing at the test database, and the service
''' settings, set once through the program's own settings classes.
''' </summary>
Friend Module TestEnvironment

    Private prepared As Boolean = False
    Friend ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "synoTro.Tests")

    Friend Sub Prepare()
        If prepared Then Return
        Directory.CreateDirectory(Folder)
        SettingsStore.GetSettings().setValue(ResourceStrings.dy(2005397023), Folder, ResourceStrings.dy(2005396299))
        File.WriteAllText(AppPaths.GetActiveDataFilePath(), Environment.GetEnvironmentVariable("SYNOTRO_TEST_DB"))
        prepared = True
    End Sub

    ''' <summary>
    ''' Saves the service settings as the settings dialog does, on a free loopback port.
    ''' </summary>
    Friend Function UseService(autoStart As Boolean) As Integer
        Prepare()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        UserSettings.SetServerAddress("127.0.0.1")
        UserSettings.SetServerPort(port)
        UserSettings.SetAutoStart(autoStart)
        Return port
    End Function

    ''' <summary>
    ''' Lets the window's thread handle its messages until done is true or twenty seconds pass.
    ''' </summary>
    Friend Sub PumpUntil(done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(20)
        While Not done() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module

''' <summary>
''' Answers the modal dialogs that open on its thread while it runs: each is recorded (type, caption, message)
''' and closed, so a test goes on behind it.
''' </summary>
Friend NotInheritable Class DialogCloser
    Implements IDisposable

    Friend ReadOnly Seen As New List(Of String)
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly onOpen As Action(Of Form)

    Friend Sub New(Optional onOpen As Action(Of Form) = Nothing)
        Me.onOpen = onOpen
        AddHandler timer.Tick, AddressOf CloseModal
        timer.Start()
    End Sub

    Private Sub CloseModal(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso Not f.InvokeRequired Then
                Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(f.GetType().Name & "|" & f.Text & "|" & If(field Is Nothing, String.Empty, CStr(field.GetValue(f))))
                If onOpen IsNot Nothing Then onOpen(f)
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Friend Function Texts() As String
        Return String.Join(vbLf, Seen)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class

''' <summary>
''' The main window shown on the test database and a free loopback port; with auto-start on, the
''' service listens once it has loaded. Closing it at the end stops the service.
''' </summary>
Friend NotInheritable Class ServiceWindow
    Implements IDisposable

    Friend ReadOnly Closer As New DialogCloser()
    Friend ReadOnly Form As New MainForm()
    Friend ReadOnly Port As Integer

    Friend Sub New(autoStart As Boolean, Optional address As String = "127.0.0.1")
        ShopData.Seed()
        Port = UseService(autoStart)
        If address <> "127.0.0.1" Then UserSettings.SetServerAddress(address)
        Form.Show()
    End Sub

    Friend Function Ask(verb As String, code As String) As ArticleRecord
        Return Reader.Ask(Port, verb, code)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        Closer.Dispose()
    End Sub

End Class

''' <summary>
''' Speaks to the service as a hand-held reader does: a JSON request ended by the end-of-transmission
''' character; the reply is an 8-byte length and then JSON. A request without user leaves User out.
''' The window's messages are handled while waiting, since the service logs each request on the
''' window's thread.
''' </summary>
Friend Module Reader

    Friend Function Ask(port As Integer, verb As String, code As String, Optional user As String = "anna", Optional password As String = "pw") As ArticleRecord
        Return JsonConvert.DeserializeObject(Of ArticleRecord)(AskText(port, verb, code, user, password))
    End Function

    Friend Function AskText(port As Integer, verb As String, code As String, user As String, password As String) As String
        Dim request As New RequestEnvelope With {.Verb = verb, .Code = code, .User = If(user Is Nothing, Nothing, New UserCredentials With {.uName = user, .Password = password})}
        Dim reply As Task(Of String) = Task.Run(Function() Exchange(port, JsonConvert.SerializeObject(request) & Res.DelEOT))
        PumpUntil(Function() reply.IsCompleted)
        If Not reply.IsCompleted Then Throw New TimeoutException(verb)
        Return reply.Result
    End Function

    Private Function Exchange(port As Integer, text As String) As String
        Using client As New TcpClient("127.0.0.1", port)
            Dim stream As NetworkStream = client.GetStream()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
            ' As over a slow link, the first multi-byte character arrives split between two reads.
            Dim split As Integer = Array.FindIndex(bytes, Function(b) b >= &HC0) + 1
            stream.Write(bytes, 0, split)
            Threading.Thread.Sleep(If(split > 0, 300, 0))
            stream.Write(bytes, split, bytes.Length - split)
            Dim length As Long = BitConverter.ToInt64(ReadAll(stream, 8), 0)
            Return Encoding.UTF8.GetString(ReadAll(stream, CInt(length)))
        End Using
    End Function

    Private Function ReadAll(stream As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n <= 0 Then Throw New EndOfStreamException()
            done += n
        End While
        Return buffer
    End Function

End Module

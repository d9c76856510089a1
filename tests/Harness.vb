Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's main window once, on a UI thread of its own, as My.Application does, and
''' serves every http page from 127.0.0.1: the program's requests go there as to a proxy, which
''' records the address asked for and answers with a page titled by the host and path.
''' </summary>
Public Module Browser
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "av6-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly started As New Lazy(Of AV6.Form1)(AddressOf Start)
    ''' <summary>What the window showed once started, before any test acted on it.</summary>
    Public AtStart As (Tabs As Integer, Address As String, History As String(), Theme As String, Background As Image)

    Public ReadOnly Property Window As AV6.Form1
        Get
            Return started.Value
        End Get
    End Property

    Public Function Page(ByVal name As String, ByVal title As String) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        IO.File.WriteAllText(path, "<html><head><title>" & title & "</title></head><body><p>" & title & " text</p></body></html>")
        Return New Uri(path).AbsoluteUri
    End Function

    Private Function Start() As AV6.Form1
        IO.Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(proxy.LocalEndpoint, IPEndPoint).Port)
        Dim server As New Thread(Sub() Serve(proxy)) With {.IsBackground = True}
        server.Start()
        With AV6.My.MySettings.Default
            .Reset()
            .Homepage = Page("home.html", "Home")
            .Bookmarks.Add(Page("mark.html", "Marked"))
            .History.Add("http://earlier.test/")
            .Theme1 = "theme1"
            .Theme3 = "selected"
        End With
        Dim form As AV6.Form1 = Nothing
        Dim shown As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 form = AV6.My.MyProject.Forms.Form1
                                 AddHandler form.Shown, Sub()
                                                            AtStart = (form.TabControl1.TabCount, CType(form.TabControl1.SelectedTab.Controls(0), AV6.WebBrowser).Url.AbsoluteUri, form.ComboBox1.Items.Cast(Of String).ToArray(),
                                                                form.ToolStripComboBox1.Text, form.Panel2.BackgroundImage)
                                                            shown.Set()
                                                        End Sub
                                 Application.Run(form)
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        shown.WaitOne()
        Return form
    End Function

    ''' <summary>Every site's /favicon.ico: a red square.</summary>
    Private ReadOnly Icon As Byte() = RedSquare()

    Private Function RedSquare() As Byte()
        Using square As New Bitmap(16, 16), paint As Graphics = Graphics.FromImage(square), png As New IO.MemoryStream()
            paint.Clear(Color.Red)
            square.Save(png, Imaging.ImageFormat.Png)
            Return png.ToArray()
        End Using
    End Function

    Private Sub Serve(ByVal listener As TcpListener)
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New IO.StreamReader(stream)
                Dim asked As New Uri(reader.ReadLine().Split(" "c)(1))
                Do While reader.ReadLine() <> ""
                Loop
                Requests.Enqueue(asked.AbsoluteUri)
                Dim body As String = "<html><head><title>" & asked.Host & asked.AbsolutePath & "</title></head><body>Served " & asked.PathAndQuery & "</body></html>"
                Dim cookies As String = If(asked.AbsolutePath = "/cookies", "Set-Cookie: flavour=oat" & vbCrLf & "Set-Cookie: size=big" & vbCrLf, "")
                Dim content As Byte() = If(asked.AbsolutePath = "/favicon.ico", Icon, Text.Encoding.UTF8.GetBytes(body))
                Dim answer As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & cookies &
                    "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(answer, 0, answer.Length)
                stream.Write(content, 0, content.Length)
            End Using
        Loop
    End Sub

    ''' <summary>Runs a step on the UI thread and returns what it gives.</summary>
    Public Function UI(Of T)(ByVal work As Func(Of T)) As T
        Return CType(Window.Invoke(work), T)
    End Function

    Public Sub UI(ByVal work As Action)
        Window.Invoke(work)
    End Sub

    ''' <summary>Raises a control's event as the user's click or key would, through its On... method.</summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Runs a step that opens a modal window, waits for that window, reads it with look, and closes
    ''' it unless look did.
    ''' </summary>
    Public Function Modal(Of TForm As Form, T)(ByVal work As Action, ByVal look As Func(Of TForm, T)) As T
        Dim running As IAsyncResult = Window.BeginInvoke(work)
        Dim dialog As Form = Nothing
        Do While dialog Is Nothing
            Thread.Sleep(50)
            dialog = UI(Function() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal))
        Loop
        Dim seen As T = UI(Function() look(CType(dialog, TForm)))
        UI(Sub() If dialog.Visible Then dialog.Close())
        Window.EndInvoke(running)
        Return seen
    End Function

    ''' <summary>The message of a message box: Mono's message box draws it rather than holding it in a control.</summary>
    Public Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>The browser control of the selected tab.</summary>
    Public Function Current() As AV6.WebBrowser
        Return CType(Window.TabControl1.SelectedTab.Controls(0), AV6.WebBrowser)
    End Function

    ''' <summary>Waits up to five seconds for something that happens outside the UI's own steps.</summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        For tries As Integer = 1 To 50
            If done() Then Return
            Thread.Sleep(100)
        Next
    End Sub

    Public Sub Visit(ByVal address As String)
        UI(Sub()
               Window.ComboBox1.Text = address
               Window.Button6.PerformClick()
           End Sub)
    End Sub
End Module

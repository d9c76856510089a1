' Stand-in for the browser engine. Under Mono the framework's WebBrowser control has no engine, so
' this control takes its place in every tab: it loads a page over http(s) or from a file and shows
' the page's text, without markup, in a read-only box. It renders no layout, images or scripts.
Imports System.Net
Imports System.Text.RegularExpressions

Public Class WebBrowser
    Inherits Control

    Public Event ProgressChanged As WebBrowserProgressChangedEventHandler
    Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

    Public Property Url As Uri
    Public Property DocumentText As String = ""
    Public Property DocumentTitle As String = ""
    Public Property StatusText As String = ""
    Public Property ScriptErrorsSuppressed As Boolean
    ''' <summary>Nothing until a page has loaded, as with the real control.</summary>
    Public Property Document As PageDocument

    Private ReadOnly view As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
    Private ReadOnly cookies As New CookieContainer
    Private ReadOnly history As New List(Of Uri)
    Private position As Integer = -1
    Private ReadOnly printout As New Printing.PrintDocument
    Private printed As String

    Public Sub New()
        Controls.Add(view)
        AddHandler printout.BeginPrint, Sub() printed = view.Text
        AddHandler printout.PrintPage, AddressOf PrintPage
    End Sub

    ''' <summary>
    ''' An empty address means about:blank; one without a known scheme gets http://. The address
    ''' joins the history after the current entry, dropping the entries ahead of it.
    ''' </summary>
    Public Sub Navigate(ByVal address As String)
        If address = "" Then address = "about:blank"
        Dim target As Uri = Nothing
        If Not Uri.TryCreate(address, UriKind.Absolute, target) OrElse Array.IndexOf({"http", "https", "file", "about"}, target.Scheme) < 0 Then
            target = New Uri("http://" & address)
        End If
        history.RemoveRange(position + 1, history.Count - position - 1)
        history.Add(target)
        position = history.Count - 1
        Load(target)
    End Sub

    Public Sub GoBack()
        If position > 0 Then
            position -= 1
            Load(history(position))
        End If
    End Sub

    Public Sub GoForward()
        If position < history.Count - 1 Then
            position += 1
            Load(history(position))
        End If
    End Sub

    Public Overrides Sub Refresh()
        If Url IsNot Nothing Then Load(Url)
    End Sub

    ''' <summary>Pages load within Navigate, so no load is ever left to stop.</summary>
    Public Sub [Stop]()
    End Sub

    ''' <summary>
    ''' Loads the page, then raises ProgressChanged and DocumentCompleted. A load that fails leaves
    ''' an empty document, with the error as the status text.
    ''' </summary>
    Private Sub Load(ByVal target As Uri)
        Url = target
        Dim html As String = ""
        Try
            If target.IsFile Then
                html = IO.File.ReadAllText(target.LocalPath)
            ElseIf target.Scheme <> "about" Then
                Dim request As HttpWebRequest = CType(WebRequest.Create(target), HttpWebRequest)
                request.CookieContainer = cookies
                request.Timeout = 10000
                Using response As WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
                    html = reader.ReadToEnd()
                End Using
            End If
            StatusText = "Done"
        Catch ex As Exception
            StatusText = ex.Message
        End Try
        DocumentText = html
        Document = New PageDocument(Me)
        Const Options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        DocumentTitle = WebUtility.HtmlDecode(Regex.Match(html, "<title[^>]*>(.*?)</title>", Options).Groups(1).Value.Trim())
        Dim text As String = Regex.Replace(html, "<(head|script|style)\b.*?</\1>", "", Options)
        text = Regex.Replace(text, "<(br|/p|/h\d|/div|/li|/tr)\b[^>]*>", vbLf, Options)
        view.Text = WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", "")).Trim()
        RaiseEvent ProgressChanged(Me, New WebBrowserProgressChangedEventArgs(html.Length, html.Length))
        RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(target))
    End Sub

    ''' <summary>The page's automation object; Form1 calls its ExecWB late-bound.</summary>
    Public ReadOnly Property ActiveXInstance As Object
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Command 63 is optical zoom, with the percentage as input.</summary>
    Public Sub ExecWB(ByVal command As Integer, ByVal options As Integer, ByVal input As Object, ByVal output As Object)
        If command = 63 Then view.ZoomFactor = CSng(input) / 100
    End Sub

    Public Sub ShowSaveAsDialog()
        Using dialog As New SaveFileDialog With {.Filter = "Web page|*.htm;*.html|All files|*.*"}
            If dialog.ShowDialog() = DialogResult.OK Then IO.File.WriteAllText(dialog.FileName, DocumentText)
        End Using
    End Sub

    Public Sub ShowPrintDialog()
        printout.PrintController = New Printing.StandardPrintController
        Using dialog As New PrintDialog With {.Document = printout, .UseEXDialog = True}
            If dialog.ShowDialog() = DialogResult.OK Then printout.Print()
        End Using
    End Sub

    Public Sub ShowPrintPreviewDialog()
        printout.PrintController = New Printing.StandardPrintController
        Using dialog As New PrintPreviewDialog With {.Document = printout}
            dialog.ShowDialog()
        End Using
    End Sub

    Public Sub ShowPageSetupDialog()
        Using dialog As New PageSetupDialog With {.Document = printout}
            dialog.ShowDialog()
        End Using
    End Sub

    Public Sub ShowPropertiesDialog()
        MessageBox.Show("Address: " & If(Url Is Nothing, "", Url.ToString) & vbNewLine & "Title: " & DocumentTitle & vbNewLine &
            "Size: " & System.Text.Encoding.UTF8.GetByteCount(DocumentText) & " bytes", "Properties", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Prints the page's text page by page, as much as fits within the margins.</summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim fitted, lines As Integer
        e.Graphics.MeasureString(printed, view.Font, e.MarginBounds.Size, StringFormat.GenericTypographic, fitted, lines)
        e.Graphics.DrawString(printed, view.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
        printed = printed.Substring(fitted)
        e.HasMorePages = printed.Length > 0
    End Sub

    ''' <summary>The loaded page, as Document: its edit commands act on the text box.</summary>
    Public Class PageDocument
        Private ReadOnly browser As WebBrowser

        Friend Sub New(ByVal browser As WebBrowser)
            Me.browser = browser
        End Sub

        Public Sub ExecCommand(ByVal command As String, ByVal showUI As Boolean, ByVal value As Object)
            If Array.IndexOf({"Cut", "Copy", "Paste", "SelectAll", "Undo", "Redo"}, command) >= 0 Then
                CallByName(browser.view, command, CallType.Method)
            End If
        End Sub

        ''' <summary>The cookies that the page's address holds, as "name=value; name=value".</summary>
        Public ReadOnly Property Cookie As String
            Get
                Return browser.cookies.GetCookieHeader(browser.Url)
            End Get
        End Property
    End Class
End Class

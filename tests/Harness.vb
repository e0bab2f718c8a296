<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Form1 as the VB application framework does (its default instance) with the web engine
''' stand-in, against pages served on 127.0.0.1 port 80 (FavIcon_Tick asks the host on port 80).
''' </summary>
Public MustInherit Class Harness
    Implements IDisposable

    Protected Const Site As String = "http://127.0.0.1/"
    Protected Shared ReadOnly Requests As New List(Of String)
    Private Shared ReadOnly Pages As New Dictionary(Of String, String) From {
        {"/a.html", "<html><head><title>Page A</title></head><body>A <a href=""b.html"">to B</a> <a href=""c.html"" target=""_blank"">pop</a></body></html>"},
        {"/b.html", "<html><head><title>Page B</title></head><body>B</body></html>"},
        {"/c.html", "<html><head><title>Page C</title></head><body>C</body></html>"},
        {"/search", "<html><head><title>Results</title></head><body>found</body></html>"},
        {"/notitle.html", "<html><body>no title</body></html>"}}
    Private Shared listener As Net.HttpListener

    Protected Sub New()
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        If listener Is Nothing Then
            listener = New Net.HttpListener()
            listener.Prefixes.Add(Site)
            listener.Start()
            Dim server As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
            server.Start()
        End If
    End Sub

    Private Shared Sub Serve()
        Do
            Dim context = listener.GetContext()
            SyncLock Requests
                Requests.Add(context.Request.Url.PathAndQuery)
            End SyncLock
            Dim body As Byte() = Nothing
            Dim page As String = Nothing
            If context.Request.Url.AbsolutePath = "/favicon.ico" Then
                Using icon As New Bitmap(16, 16), stream As New MemoryStream()
                    Graphics.FromImage(icon).Clear(Color.Red)
                    icon.Save(stream, Imaging.ImageFormat.Png)
                    body = stream.ToArray()
                End Using
            ElseIf Pages.TryGetValue(context.Request.Url.AbsolutePath, page) Then
                body = Text.Encoding.UTF8.GetBytes(page)
            Else
                context.Response.StatusCode = 404
            End If
            If body IsNot Nothing Then context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>Shows Form1 with HP and Search pointed at the site; unless First is set, waits until
    ''' HP has loaded.</summary>
    Protected Function Start(Optional ByVal first As Boolean = False) As Form1
        My.Settings.First = first
        My.Settings.HP = Site & "b.html"
        My.Settings.Search = Site & "search?q="
        Dim browser = My.MyProject.Forms.Form1
        browser.Show()
        If Not first Then AssertTitle(browser, "Page B")
        Return browser
    End Function

    Protected Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline = Now.AddSeconds(10)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>Types an address and goes there with the Go button, as a user would.</summary>
    Protected Shared Sub Go(ByVal browser As Form1, ByVal address As String, ByVal title As String)
        browser.ToolStripTextBox1.Text = address
        browser.ToolStripButton3.PerformClick()
        AssertTitle(browser, title)
    End Sub

    ''' <summary>Waits until the window title shows the page's title, as Form_title sets it.</summary>
    Protected Shared Sub AssertTitle(ByVal browser As Form1, ByVal title As String)
        Assert.True(WaitFor(Function() browser.Text = title & " - ObraLix"), browser.Text)
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as a key press or a
    ''' click on it would.</summary>
    Protected Shared Sub Raise(ByVal control As Object, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>Clicks a menu item that opens a modal file dialog, and answers the dialog with a file
    ''' name and its accept button.</summary>
    Protected Shared Sub Answer(ByVal dialog As FileDialog, ByVal fileName As String, ByVal item As ToolStripItem)
        dialog.FileName = fileName
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       Dim form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.AcceptButton IsNot Nothing)
                                       If form IsNot Nothing Then timer.Stop() : form.AcceptButton.PerformClick()
                                   End Sub
            timer.Start()
            item.PerformClick()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
    End Sub
End Class

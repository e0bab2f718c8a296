' Wraps a WebBrowser control in a browser window whose toolbar, address box and menus drive
' navigation, while timers poll the control to mirror its status text, title and site icon into
' the UI. Bookmarks live in the BMK settings collection. They are rebuilt as drop-down items on
' load, and clicking one copies its text into the address box and reuses the Go button's rules.
' Requests for new windows and the New Window menu both open another instance of this same form,
' which runs its own Load handler.
Imports System.Drawing.Imaging

Public Class Form1

    Dim Thread_ico As Threading.Thread
    Dim Thread_Bookmark_L As Threading.Thread
    Dim i As Integer = 1
    ''' <summary>
    ''' Bookmark items are created before any navigation starts. The First setting decides between
    ''' showing _HP and navigating straight to the HP setting.
    ''' </summary>
    Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Thread_ico = New Threading.Thread(AddressOf favico_get)
        For Each bookmark As String In My.Settings.BMK
                ' Each item's text is the stored string, and bmkbutton_click later reads it back
                ' through sender.ToString, which returns the item's Text.
                ToolStripSplitButton1.DropDownItems.Add(bookmark, Nothing, AddressOf bmkbutton_click)
        Next
        If My.Settings.First = True Then
            _HP.Show()

        Else
            WebBrowser1.Navigate(My.Settings.HP)
        End If
    End Sub

    
    Private Sub Form1_Onclose(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The status text is polled on each tick. An exception leaves the previous text in place
    ''' rather than stopping the timer.
    ''' </summary>
    Private Sub Status_Label_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status_Label.Tick
        Try
            ToolStripStatusLabel1.Text = WebBrowser1.StatusText
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If ToolStripTextBox1.Text.Contains("www.") Then

            GoTo sk
        End If
        If ToolStripTextBox1.Text.Contains("http://") Or ToolStripTextBox1.Text.Contains("https://") Then

            GoTo sk
        End If
        ' The box itself is overwritten, so the prefixed search string stays visible in the
        ' address box.
        ToolStripTextBox1.Text = My.Settings.Search + ToolStripTextBox1.Text
sk:
        Try
            WebBrowser1.Navigate(ToolStripTextBox1.Text)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            WebBrowser1.GoBack()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            WebBrowser1.GoForward()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' An empty DocumentTitle leaves only the suffix, which is what the comparison detects before
    ''' substituting a placeholder title.
    ''' </summary>
    Private Sub Form_title_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form_title.Tick
        Try
            Me.Text = WebBrowser1.DocumentTitle.ToString() + " - ObraLix"
            If Me.Text = " - ObraLix" Then
                Me.Text = "Missing Title - ObraLix"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Cancelling stops the control from opening its own window. The target is taken from the href
    ''' of the currently active element, so it only resolves when a focused link caused the request.
    ''' Show runs the new form's Load first, so its own start navigation is issued and then replaced
    ''' by this Navigate call.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True
        Try
            Dim url As String = WebBrowser1.Document.ActiveElement.GetAttribute("href")
            Dim newbrowser As New Form1

            newbrowser.Show()
            newbrowser.WebBrowser1.Navigate(url)
        Catch ex As Exception
            MsgBox("Error opening new page" + vbCrLf + ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Enter runs the same handler as the Go button, so both paths apply identical search/URL
    ''' rules.
    ''' </summary>
    Private Sub ToolStripTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ToolStripButton3_Click(sender, e)
        End If
    End Sub

   

    Private Sub favico_get()
     
    End Sub

    

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating


    End Sub

    Private Sub URL_Loader_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
      
    End Sub

    ''' <summary>
    ''' Syncing the address box with Document.Url after loading shows the final address after
    ''' redirects. FavIcon_Tick builds its request from this box.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Try
            ToolStripButton5.Text = WebBrowser1.DocumentTitle.ToString()
            ToolStripTextBox1.Text = WebBrowser1.Document.Url.ToString
            
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The icon is always requested over http from the root of the address box's host. Text that is
    ''' not an absolute URI, such as a search term, makes the Uri constructor throw, and the catch
    ''' falls back to image 0 of ImageList1. The previous image is captured first and disposed only
    ''' after the replacement is assigned.
    ''' </summary>
    Private Sub FavIcon_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FavIcon.Tick
        Dim old As Image = ToolStripButton5.Image
        Try
            Dim uri As New Uri(ToolStripTextBox1.Text)
            Dim iconLink As String = "http://" & uri.Host & "/favicon.ico"
            Dim req As Net.WebRequest = Net.WebRequest.Create(iconLink)
            Dim iconPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "favicon.png")
            Using resp As Net.WebResponse = req.GetResponse()
                ' The downloaded image is saved as PNG while its response stream is still open,
                ' because an image from FromStream depends on its stream.
                Using ico As System.Drawing.Image = System.Drawing.Image.FromStream(resp.GetResponseStream())
                    ico.Save(iconPath, ImageFormat.Png)
                End Using
            End Using
            ' Reading the file into a MemoryStream means no file handle is held, so the next tick
            ' can overwrite the same favicon.png.
            ToolStripButton5.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(iconPath)))

        Catch ex As Exception
            ToolStripButton5.Image = ImageList1.Images(0)
        End Try
        If old IsNot Nothing Then old.Dispose()

    End Sub
  
    Private Sub NewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowToolStripMenuItem.Click
        Dim Newform As New Form1
        Newform.Show()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            WebBrowser1.Navigate(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Only the body's inner HTML is written, so head content and the doctype are not included in
    ''' the saved file.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Using writer As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                writer.Write(WebBrowser1.Document.Body.InnerHtml.ToString)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only acts from the sizable state. Switching to Normal and then Maximized makes the window
    ''' re-maximize under the new borderless style. Enabling exactly one of the two menu items keeps
    ''' full screen and windowed mutually exclusive.
    ''' </summary>
    Private Sub FullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.TopMost = True
            Me.WindowState = FormWindowState.Normal
            Me.WindowState = FormWindowState.Maximized
            FullScreenToolStripMenuItem.Enabled = False
            WindowedToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reverses the full-screen settings, using the same Normal-then-Maximized step to re-maximize
    ''' with the sizable border.
    ''' </summary>
    Private Sub WindowedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowedToolStripMenuItem.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.TopMost = False
        Me.WindowState = FormWindowState.Normal
        Me.WindowState = FormWindowState.Maximized
        WindowedToolStripMenuItem.Enabled = False
        FullScreenToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Captures only the primary screen, copying from its origin to the bitmap's 0,0. The result is
    ''' saved as JPEG whatever extension is chosen, and the bitmap is disposed whether or not it was
    ''' saved.
    ''' </summary>
    Private Sub CaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureToolStripMenuItem.Click
        Dim BM As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Dim GFX As Graphics = Graphics.FromImage(BM)
        GFX.CopyFromScreen(Screen.PrimaryScreen.Bounds.X, Screen.PrimaryScreen.Bounds.Y, 0, 0, Screen.PrimaryScreen.Bounds.Size, CopyPixelOperation.SourceCopy)
        GFX.Dispose()
        If SaveFileDialog2BM.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BM.Save(SaveFileDialog2BM.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)

        End If
        BM.Dispose()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WebBrowser1.Print()
    End Sub


    ''' <summary>
    ''' The sender is the clicked drop-down item. PerformClick routes its text through the Go
    ''' button's rules, so a stored entry without a URL marker is searched.
    ''' </summary>
    Public Sub bmkbutton_click(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolStripTextBox1.Text = sender.ToString()
        ToolStripButton3.PerformClick()
    End Sub

 

    ''' <summary>
    ''' The current address text is appended without a duplicate check. The drop-down item is added
    ''' before the settings step, so a failure there leaves the item shown for this session only.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Try
            ToolStripSplitButton1.DropDownItems.Add(ToolStripTextBox1.Text, Nothing, AddressOf bmkbutton_click)
            My.Settings.BMK.Add(ToolStripTextBox1.Text)
            My.Settings.Save()
            My.Settings.Reload()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Options.Show()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        WebBrowser1.Navigate(My.Settings.HP)
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        WebBrowser1.Refresh()
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class

Imports System.Net

Partial Public Class frmUpdate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Replaced with a fresh instance for every request, since each one fetches a single URL and
    ''' its response is closed after one Download.
    ''' </summary>
    Private WithEvents inet As Internet

    ''' <summary>
    ''' host is used as a plain prefix before "update/...", so it must end with a slash; path_main
    ''' is the local folder that update files are read from and written to.
    ''' </summary>
    Public strLine, readHost, host, path_main As String
    Private FileList() As String
    ''' <summary>
    ''' Stays False while the load handler resets the list, so the SelectedIndexChanged handler
    ''' ignores changes made during loading.
    ''' </summary>
    Private once As Boolean = False
    Private new_season As Boolean
    ''' <summary>
    ''' sel_ind is -1 when no entry is selected; otherwise it is both the ListView index and the
    ''' update_info row.
    ''' </summary>
    Private sel_ind, update_counts As Integer

    Public no_connection_message, download_complete_message As String
    ''' <summary>
    ''' One row per entry with eight columns: 0 and 1 and 7 are shown in the list, 3 is "yes" when a
    ''' details file exists, 4 is the file name on the server and on disk, 6 is the local subfolder.
    ''' </summary>
    Private update_info(0, 7) As String
    Private seasonToDownload As String
    
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '  REGULAR LOAD
        once = False
        PictureBox1.Image = New Bitmap(path_main & "/images/update.gif")
        ListView1.Font = New Font("Verdana", 8.25, FontStyle.Regular)
        ListView1.Items.Clear()
        Button_download.Visible = False
        CheckBox1.Visible = False
        sel_ind = -1

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        once = True

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim i As Integer

        If Not once Then Exit Sub

        Button_download.Visible = False
        CheckBox1.Visible = False

        sel_ind = -1
        ' If several items were selected, the loop keeps the last selected index.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                sel_ind = i
            End If
        Next
        If sel_ind > -1 Then
            Button_download.Visible = True
            ' Column 3 decides whether the optional details download can be offered.
            If update_info(sel_ind, 3) = "yes" Then
                CheckBox1.Visible = True
            End If
        End If

    End Sub

    Private Sub Button_get_list_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_get_list.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ListView1.Items.Clear()
        CheckBox1.Visible = False
        Button_download.Visible = False

        '   ************************************************************
        '                          download update.txt
        '   ************************************************************
        inet = New Internet(host & "update/update.txt")
        ' con is False when the Internet constructor could not get a response; that constructor
        ' already showed its own message box, so the user sees two.
        If Not inet.con Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(no_connection_message, MsgBoxStyle.Critical, "allSoccer")
            Exit Sub
        End If

        If inet.Download Then
            ' The list is saved to disk and then read back twice: once to count the lines and once
            ' to parse them.
            Dim savefile As New System.IO.FileStream(path_main & "\update.txt", IO.FileMode.Create)
            savefile.Write(inet.GetFile, 0, inet.GetFile.Length)
            savefile.Close()
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        '   ****************************************************************
        '                          update.txt loaded in "path_main"
        '   ****************************************************************
        Dim list_reader As New IO.StreamReader(path_main & "\update.txt")
        Dim line As String

        Dim i As Integer


        ' The first line is skipped as a header, and the second becomes the first entry.
        line = list_reader.ReadLine
        line = list_reader.ReadLine

        '   conto il numero di file disponibili
        i = 1
        ' In VB, a String compared with Nothing counts as empty, so a blank line ends the loop
        ' just as end of file does.
        Do While line <> Nothing
            line = list_reader.ReadLine
            i = i + 1
        Loop

        list_reader.Close()

        ' i is the entry count plus one. With a header and three entries, the loop reads entries 2
        ' and 3 and then Nothing, so i goes 2, 3, 4.
        update_counts = i

        ' ReDim without Preserve drops the previous list. i + 1 rows leaves room for every entry.
        ReDim update_info(i, 7)


        list_reader = New IO.StreamReader(path_main & "\update.txt")

        Dim row As Integer
        row = 0
        line = list_reader.ReadLine
        line = list_reader.ReadLine
        Dim splt() As String

        Dim listItem As ListViewItem
        Dim subItem As ListViewItem.ListViewSubItem


        Do While line <> Nothing
            ' Each entry needs at least eight semicolon-separated fields, or reading splt(7)
            ' throws.
            splt = Split(line, ";")
            update_info(row, 0) = splt(0)
            update_info(row, 1) = splt(1)
            update_info(row, 2) = splt(2)
            update_info(row, 3) = splt(3)
            update_info(row, 4) = splt(4)
            update_info(row, 5) = splt(5)
            update_info(row, 6) = splt(6)
            update_info(row, 7) = splt(7) 'language

            ' Items are added in row order, so a ListView index maps directly to an update_info
            ' row.
            listItem = New ListViewItem(update_info(row, 0))

            ListView1.Items.Add(listItem)

            subItem = New ListViewItem.ListViewSubItem
            subItem.Text = update_info(row, 1)
            listItem.SubItems.Add(subItem)

            subItem = New ListViewItem.ListViewSubItem
            subItem.Text = update_info(row, 7)
            listItem.SubItems.Add(subItem)

            line = list_reader.ReadLine
            row = row + 1
        Loop
        list_reader.Close()

        ' The downloaded list is only a temporary file and is removed once parsed.
        IO.File.Delete(path_main & "\update.txt")

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resolves path_main plus a relative path and returns Nothing when the result lies outside
    ''' path_main. For example, path_main "C:\app" with "\data\..\..\x" resolves to "C:\x", which
    ''' does not start with "C:\app\".
    ''' </summary>
    Private Function MainFolderPath(ByVal relativePath As String) As String
        ' The base gets exactly one trailing separator, so a sibling folder such as "C:\app2" does
        ' not pass the prefix test.
        Dim baseDir As String = IO.Path.GetFullPath(path_main & "\").TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
        Dim target As String = IO.Path.GetFullPath(path_main & relativePath)
        If Not target.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Return target
    End Function

    Private Sub Button_download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_download.Click
        If sel_ind < 0 Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        inet = New Internet(host & "update/" & update_info(sel_ind, 4))
        If Not inet.con Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(no_connection_message, MsgBoxStyle.Critical, "allSoccer")
            Exit Sub
        End If

        If inet.Download Then
            ' The local path is the entry's folder (column 6) followed by its file name (column
            ' 4). When MainFolderPath rejects it, nothing is written and the flow continues.
            Dim target As String = MainFolderPath(update_info(sel_ind, 6) & update_info(sel_ind, 4))
            If target IsNot Nothing Then
                Dim savefile As New System.IO.FileStream(target, IO.FileMode.Create)
                savefile.Write(inet.GetFile, 0, inet.GetFile.Length)
                savefile.Close()
            End If
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        'try to get details file
        If update_info(sel_ind, 3) = "yes" Then
            If CheckBox1.Checked = True Then
                inet = New Internet(host & "update/details/" & update_info(sel_ind, 4))
                If Not inet.con Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    MsgBox(no_connection_message, MsgBoxStyle.Critical, "allSoccer")
                    Exit Sub
                End If

                If inet.Download Then
                    Dim target As String = MainFolderPath(update_info(sel_ind, 6) & "details\" & update_info(sel_ind, 4))
                    If target IsNot Nothing Then
                        Dim savefile As New System.IO.FileStream(target, IO.FileMode.Create)
                        savefile.Write(inet.GetFile, 0, inet.GetFile.Length)
                        savefile.Close()
                    End If
                Else
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(download_complete_message, MsgBoxStyle.Information)
        ' Both controls are hidden after a download, while the list and sel_ind are kept.
        Button_download.Visible = False
        CheckBox1.Visible = False
    End Sub


End Class


''' <summary>
''' Wraps one HTTP GET. The constructor sends the request and keeps the response, Download copies
''' the body into a byte array, and GetFile returns that array.
''' </summary>
Class Internet

    ''' <summary>
    ''' Raised before each chunk is copied, with the bytes stored so far and the expected total.
    ''' </summary>
    Public Event Progress(ByVal Value As Long, ByVal Maximum As Long)

    Private name As String
    Public con As Boolean
    Private len As Long
    Private hd As WebHeaderCollection
    Private File() As Byte
    Private httpReq As HttpWebRequest
    Private httpResp As HttpWebResponse

    Public Sub New(ByVal URL As String) 'Acquires info about the URL
        Dim str As String
        Dim strArray() As String
        strArray = URL.Split(New Char() {"/"c})
        name = strArray(strArray.GetUpperBound(0))
        ReDim Preserve strArray(strArray.GetUpperBound(0) - 1)
        str = Join(strArray, "/")
        httpReq = CType(HttpWebRequest.Create(URL), HttpWebRequest)
        httpReq.Accept = "*/*"
        ' Redirects are not followed, so the response comes from the exact URL requested.
        httpReq.AllowAutoRedirect = False
        httpReq.KeepAlive = True
        httpReq.Referer = str
        httpReq.UserAgent = "Mozilla/4.0 (compatible; MSIE 5.00; Windows 98)"
        con = True
        Try
            ' On any failure httpResp stays Nothing and con is False. Callers must check con
            ' before calling Download.
            httpResp = CType(httpReq.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            MsgBox("Error. No connection.", MsgBoxStyle.Information, "allSoccer")
            con = False
            Exit Sub
        End Try
        ' The Content-Length header sets the size of the byte array that Download fills.
        len = httpResp.ContentLength
        hd = httpResp.Headers
    End Sub

    Public ReadOnly Property FileName() As String 'Returns the name of the file
        Get
            Return name
        End Get
    End Property

    Public ReadOnly Property Length() As Long 'Returns the length of the file
        Get
            Return len
        End Get
    End Property

    Public ReadOnly Property Headers() As WebHeaderCollection 'Returns the HTTP headers
        Get
            Return hd
        End Get
    End Property

    Public ReadOnly Property GetFile() As Byte()
        Get
            Return File
        End Get
    End Property

    Public Function Download() As Boolean 'Gets the file
        Dim bufPtr, bufLen As Integer
        ' The body is read in 512-byte chunks.
        Dim httpBuffer(511) As Byte
        Dim str As IO.Stream
        Try
            ' The array is sized from the reported length. If the body is longer, Array.Copy
            ' throws, and the handler reports failure by returning False.
            ReDim File(len - 1)
            str = httpResp.GetResponseStream 'Get the data stream
            bufLen = str.Read(httpBuffer, 0, httpBuffer.Length)
            Do While bufLen > 0
                RaiseEvent Progress(bufPtr, len)
                Array.Copy(httpBuffer, 0, File, bufPtr, bufLen)
                bufPtr += bufLen
                bufLen = str.Read(httpBuffer, 0, httpBuffer.Length)
            Loop
            Download = True 'OK, success
        Catch ex As Exception
            MessageBox.Show("Error.", "allSoccer")
            Download = False 'Error
        Finally
            ' The response is closed on every path, so each instance supports only one read of the
            ' body.
            If Not httpResp Is Nothing Then httpResp.Close()
        End Try
    End Function

End Class

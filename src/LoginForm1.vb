' Checks a typed serial against two lists downloaded from a configured web location: serials
' already in use and serials that are allowed. Each list is saved to a fixed file on drive C and
' read line by line. The first comma-separated field of each line goes into a list box. A serial
' must be absent from the used list, present in the allowed list, and then pass an arithmetic
' check on its dash-separated numbers. Afterwards the serial is appended to the used list, which
' is uploaded back over FTP, and the local copies are deleted.
Imports System.IO
Imports System.Net


Public Class LoginForm1

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim text1 As String
        Dim text2 As String
        Try
            Dim filename As String = ("C:\usedserials.txt")
            ' A failed download is only reported. The code then opens the file at this path
            ' anyway, so it throws unless a copy is already there.
            Using client As New System.Net.WebClient
                client.DownloadFile(My.Settings.SerialsUrl & "usedserials.txt", filename)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            Dim filename As String = ("C:\allowedserials.txt")
            Using client As New System.Net.WebClient
                client.DownloadFile(My.Settings.SerialsUrl & "allowedserials.txt", filename)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim oRead As IO.StreamReader
        Dim oRead2 As IO.StreamReader

        oRead = File.OpenText("C:\usedserials.txt")
        While oRead.Peek <> -1
            text1 = text1 + oRead.ReadLine() + vbCrLf
        End While
        oRead.Close()
        Try
            ' The stream was read to its end above, so it is opened again to read from the start.
            oRead = IO.File.OpenText("C:\usedserials.txt")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ListBox1.Items.Clear()
        Dim strRead2 As String
        While oRead.Peek <> -1
            strRead2 = oRead.ReadLine()
            ' Only the text before the first comma of each line is kept, so a line "X,note"
            ' matches the serial "X".
            Dim m As String() = strRead2.Split(",")
            Dim Text As String = m(0)
            ListBox1.Items.Add(Text)
        End While
        '2ND TRY READ ALLOWED SERIALS

        oRead2 = File.OpenText("C:\allowedserials.txt")
        While oRead.Peek <> -1
            text2 = text2 + oRead2.ReadLine() + vbCrLf
        End While
        oRead2.Close()
        Try
            oRead2 = IO.File.OpenText("C:\allowedserials.txt")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ListBox2.Items.Clear()
        Dim strRead As String
        While oRead2.Peek <> -1
            strRead = oRead2.ReadLine()
            Dim m As String() = strRead.Split(",")
            Dim t1 As String = m(0)
            ListBox2.Items.Add(t1)
        End While
        oRead2.Close()
        ' The = operator binds tighter than Or, so this rejects a serial that is in the used list
        ' or is not in the allowed list.
        If ListBox1.Items.Contains(PasswordTextBox.Text) Or ListBox2.Items.Contains(PasswordTextBox.Text) = False Then
            MsgBox("Serial is in Use or Key is Invalid, please type the serial the same as it was sent to you")
        Else
            ' A serial needs at least four dash-separated parts, with numeric second to fourth
            ' parts. Otherwise the indexing or the Integer conversion throws.
            Dim con As String() = PasswordTextBox.Text.Split("-")
            Dim l As String = con(0) 'letra
            Dim n1 As Integer = con(1) 'n1
            Dim n2 As Integer = con(2) 'n2
            Dim n3 As Integer = con(3) 'n3
            If con(0) = "A" Then
                ' For example, A-100-400-500 passes because 100 + 400 + 500 = 1000.
                If n1 + n2 + n3 = 1000 Then
                    MsgBox("GOOD KEY!")
                    File.Create("C:\2in1.dll")
                Else
                End If
            ElseIf con(0) = "B" Then
                ' For example, B-10-10-10 passes because 10 × 10 × 10 = 1000.
                If n1 * n2 * n3 = 1000 Then
                    MsgBox("GOOD KEY!")
                    File.Create("C:\2in1.dll")
                Else
                End If
            Else
                MsgBox("invalid")
            End If
        End If
        oRead.Close()
        File.Delete("C:\allowedserials.txt")
        Dim path As String
        path = "C:\usedserials.txt"

        ' This block runs whether or not the serial was accepted. It appends the serial to the
        ' used list and uploads the whole file under the same remote name.
        If (File.Exists(path)) Then
            Dim objWriteFile = New StreamWriter(path, True)
            objWriteFile.WriteLine(PasswordTextBox.Text)
            objWriteFile.Close()
            Dim ftpRequest As FtpWebRequest = WebRequest.Create(My.Settings.SerialsFtpUrl & "usedserials.txt")
            ftpRequest.Credentials = New NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            Dim data() As Byte = IO.File.ReadAllBytes("C:\usedserials.txt")
            Dim stream As Stream = ftpRequest.GetRequestStream()
            stream.Write(data, 0, data.Length)
            stream.Close()
            stream.Dispose()
            File.Delete("C:\usedserials.txt")
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, so cancelling or closing this form exits the
    ''' program.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        End
    End Sub

    Private Sub LoginForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub LoginForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Function Check(ByVal text As String) As String

    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://store.example/apps/webstore/products/show/644512")
    End Sub
End Class

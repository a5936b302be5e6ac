' Renames the files of a multi-volume RAR set, dropped in as a folder, by running rar.exe to list
' each file and reading its volume number from the output. A single dropped folder fills ListBox1
' with its top-level files. Button3 starts at index zero, and RarRenamer launches rar.exe for the
' file at l_index; its output is appended to TextBox4 on the UI thread. Timer1 parses that output
' 100 ms later, renames the file and calls RarRenamer for the next index, so the list is handled
' one process at a time. The fields cmd, filepath, l_index and ErrorCount carry this state between
' launcher and timer.
Imports System.IO
Imports Microsoft.Win32
Public Class Form1
    Dim psi As ProcessStartInfo
    Dim cmd As System.Diagnostics.Process
    ''' <summary>
    ''' Counts timer checks for the current file that found no usable volume line; it is reset
    ''' whenever the index advances.
    ''' </summary>
    Dim ErrorCount As Integer = 0
    ''' <summary>
    ''' Index into ListBox1 of the file being processed; Button3 sets it to zero and only
    ''' Timer1_Tick moves it.
    ''' </summary>
    Dim l_index As Integer
    Dim filepath As String
    Private Delegate Sub InvokeWithString(ByVal text As String)
    Private Sub Async_Data_Received(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
        ' Output events arrive off the UI thread, so the text is marshalled before it touches
        ' TextBox4. Late output of an earlier rar.exe is dropped.
        Me.Invoke(New InvokeWithString(Sub(text) If sender Is cmd Then Sync_Output(text)), e.Data)
    End Sub
    Private Sub Sync_Output(text As String)
        TextBox4.AppendText(text & Environment.NewLine)
        TextBox4.ScrollToCaret()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Built before any rename from the path RarRenamer last used, so its Name is the file's
        ' current name.
        Dim fil As New FileInfo(filepath)
        Dim newsub As String
        Dim i As Integer
        Dim j As Integer
        ' Stopped first so the tick runs once per launch; every branch below restarts work only
        ' through RarRenamer.
        Timer1.Stop()
        i = 0
        j = 0
        ' After ten checks without a result, each following a fresh rar.exe run, the file is
        ' marked unsupported.
        If ErrorCount < 10 Then
            If TextBox4.Lines.Count > 0 Then
                Do
                    If TextBox4.Lines(i).Contains("volume") Then
                        j = i
                    End If
                    i = i + 1
                Loop Until i >= TextBox4.Lines.Count
                If j > 0 Then
                    ' Keeps only the digits among the line's last three characters, so a line
                    ' ending "e 5" gives "5".
                    newsub = System.Text.RegularExpressions.Regex.Replace(TextBox4.Lines(j).Substring(TextBox4.Lines(j).Length - 3, 3), "[^\d]", "")
                    ' Volume 1 takes .rar; later volumes take r plus the number minus two, so 5
                    ' gives r03 and 14 gives r12.
                    If newsub = "1" Then
                        newsub = "rar"
                    ElseIf newsub > 11 Then
                        newsub = "r" & (newsub - 2)
                    ElseIf newsub < 12 Then
                        newsub = "r0" & (newsub - 2)
                    End If
                    ' The base name from TextBox2 is prefixed, so volume 5 with base "set" becomes
                    ' set.r03, which is also logged to TextBox5.
                    newsub = TextBox2.Text & "." & newsub
                    TextBox5.AppendText(newsub & vbNewLine)
                    If fil.Name <> newsub Then
                        ' RenameFile takes only a new name, so the file stays in its folder. A name
                        ' that is already taken is reported, and the file keeps its own.
                        Try
                            My.Computer.FileSystem.RenameFile(filepath, newsub)
                        Catch ex As IOException
                            TextBox5.AppendText(ex.Message & vbNewLine)
                        End Try
                    End If
                    ' Advances and relaunches unless this was the last item, in which case Go is
                    ' disabled.
                    If l_index <> ListBox1.Items.Count - 1 Then
                        l_index = l_index + 1
                        ErrorCount = 0
                        RarRenamer()
                    Else
                        Button3.Enabled = False
                    End If
                Else
                    ' The output holds no volume line yet, so rar.exe runs again on the same file
                    ' and the count grows.
                    ErrorCount = ErrorCount + 1
                    RarRenamer()
                End If
            Else
                ErrorCount = ErrorCount + 1
                RarRenamer()
            End If
        Else
            ' Gives up on this file, logs it and moves on, or disables Go after the last item.
            l_index = l_index + 1
            ErrorCount = 0
            TextBox5.AppendText("File not supported" & vbNewLine)
            If l_index < ListBox1.Items.Count Then
                RarRenamer()
            Else
                Button3.Enabled = False
            End If
        End If
    End Sub
    Private Sub Form1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim File() As String = e.Data.GetData(DataFormats.FileDrop)
        ListBox1.Items.Clear()
        TextBox5.Clear()
        Button3.Enabled = True
        ' Accepts only a single dropped item that is a folder; its top-level files, not those in
        ' subfolders, become the work list.
        If File.Count = 1 Then
            If Directory.Exists(File(0)) Then
                For Each Folder In File
                    ListBox1.Items.AddRange(Directory.GetFiles(Folder, "*.*"))
                Next Folder
            Else
                MsgBox("Not a folder.")
            End If
        Else
            MsgBox("To many files.")
        End If
    End Sub
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Unless Copy is set here, the drop is refused and DragDrop never fires.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ListBox1.Items.Clear()
        TextBox5.Clear()
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        l_index = 0
        TextBox5.Clear()
        RarRenamer()
    End Sub
    Private Sub RarRenamer()
        ' rar.exe is located through the WinRAR open command in the registry: the first character
        ' and the last sixteen characters of that value are cut off, then rar.exe is appended.
        Dim rk As RegistryKey = Registry.ClassesRoot.OpenSubKey("WinRAR\Shell\Open\Command")
        Dim winrarloc As String = rk.GetValue("").ToString
        rk.Close()
        winrarloc = winrarloc.Substring(1, winrarloc.Length - 17)
        winrarloc &= "rar.exe"
        ' With an empty list nothing is launched and the timer is never armed.
        If ListBox1.Items.Count > 0 Then
            filepath = ListBox1.Items(l_index)
            TextBox4.Clear()
            psi = New ProcessStartInfo
            System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.CurrentUICulture.TextInfo.OEMCodePage)
            Dim enc As System.Text.Encoding = Nothing
            ' The l command makes rar.exe list the archive, and that output includes the volume
            ' line the timer looks for; the path is quoted so spaces survive.
            Dim psiargs As String = " l  " & ControlChars.Quote & filepath & ControlChars.Quote
            With psi
                .FileName = winrarloc
                .Arguments = psiargs
                .UseShellExecute = False
                .RedirectStandardError = True
                .RedirectStandardOutput = True
                .RedirectStandardInput = True
                .CreateNoWindow = True
                .StandardOutputEncoding = enc
                .StandardErrorEncoding = enc
            End With
            cmd = New System.Diagnostics.Process
            cmd.StartInfo = psi
            cmd.EnableRaisingEvents = True
            AddHandler cmd.ErrorDataReceived, AddressOf Me.Async_Data_Received
            AddHandler cmd.OutputDataReceived, AddressOf Me.Async_Data_Received
            cmd.Start()
            ' Asynchronous reading begins only after Start and feeds Async_Data_Received one line
            ' at a time.
            cmd.BeginOutputReadLine()
            cmd.BeginErrorReadLine()
            ' Gives rar.exe 100 ms to produce output before Timer1_Tick reads TextBox4.
            Timer1.Interval = 100
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Each link handler passes a web address to Process.Start to have it opened.
    ''' </summary>
    Private Sub PaypalDonateIcon_Click(sender As Object, e As EventArgs) Handles PaypalDonateIcon.Click
        System.Diagnostics.Process.Start("http://paypal.me/ExampleDonor")
    End Sub

    Private Sub BitcoinDonateIcon_Click(sender As Object, e As EventArgs) Handles BitcoinDonateIcon.Click
        System.Diagnostics.Process.Start("http://vendor.example/btc")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("Drag a single folder that contains a multi-file RAR archive with incorrect extensions onto this program" & vbNewLine & vbNewLine & "Change the base file name to your liking then click Go" & vbNewLine & vbNewLine & "Confirmed working with WinRAR 3.90 only so far.")
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        System.Diagnostics.Process.Start("http://vendor.example/contact.php?inquire=Rar%20Extension%20Correction%20-%20Bug%20Report")
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        System.Diagnostics.Process.Start("http://vendor.example/RarExtensionCorrection")
    End Sub
End Class

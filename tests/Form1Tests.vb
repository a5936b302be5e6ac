Imports System.IO
Imports WindowsApplication1
Imports Xunit

''' <summary>
''' Each test opens its own Form1, works it through drops and button clicks, and reads the results
''' back from the controls by name.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Form1 as the program builds it, with a drop that goes through OnDragDrop as a real one does.
    ''' </summary>
    Private Class DropForm
        Inherits Form1
        ''' <summary>
        ''' A FileDrop data object is passed straight to OnDragDrop, so the form's own DragDrop
        ''' handling runs on these paths, with zero coordinates and key state.
        ''' </summary>
        Public Sub Drop(ParamArray paths() As String)
            OnDragDrop(New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        End Sub
        ''' <summary>
        ''' The lookup searches only the form's own Controls collection by name, and CType throws if
        ''' the control found is of another type.
        ''' </summary>
        Public Function Find(Of T As Control)(name As String) As T
            Return CType(Controls(name), T)
        End Function
    End Class

    ''' <summary>
    ''' Runs the action and closes each dialog it opens; returns how many there were.
    ''' </summary>
    Private Shared Function DialogsDuring(form As Form, action As Action) As Integer
        ' The timer ticks on the UI thread only while messages are being pumped, such as inside a
        ' modal dialog that the action opens, so each form open then other than the test's own is
        ' counted and closed about 200 ms later.
        Dim count As Integer = 0
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    ' ToList takes a copy first, because closing a form while
                                    ' enumerating OpenForms itself would change the collection
                                    ' during the loop.
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open IsNot form Then
                                            count += 1
                                            open.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        ' The timer is stopped before the count is returned, so no later tick can close or count a
        ' form after the action has finished.
        closer.Stop()
        closer.Dispose()
        Return count
    End Function

    Private Shared Function NewFolder() As String
        ' A GUID in "N" format gives every call a folder of its own under the temp path, so tests
        ' never share files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "form1-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Private Shared Function ShownForm() As DropForm
        Dim form As New DropForm()
        form.Show()
        ' Pumping messages here lets the form finish loading and showing before any test reads its
        ' controls.
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub WindowOpensWithTitleAndIcons()
        Using form As DropForm = ShownForm()
            Assert.True(form.Visible)
            Assert.Equal("Rar Extension Correction 1.00", form.Text)
            Assert.NotNull(form.Find(Of PictureBox)("PaypalDonateIcon").Image)
            Assert.NotNull(form.Find(Of PictureBox)("BitcoinDonateIcon").Image)
        End Using
    End Sub

    <Fact>
    Public Sub DroppingAFolderListsItsTopLevelFiles()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.001"), "a")
        File.WriteAllText(Path.Combine(folder, "b.002"), "b")
        Directory.CreateDirectory(Path.Combine(folder, "inner"))
        File.WriteAllText(Path.Combine(folder, "inner", "c.003"), "c")
        Using form As DropForm = ShownForm()
            form.Find(Of TextBox)("TextBox5").Text = "old"
            form.Drop(folder)
            ' Only file names are compared, sorted, because the listing order is not fixed; c.003
            ' sits in a subfolder, so its absence shows that only the top level is listed.
            Dim listed = form.Find(Of ListBox)("ListBox1").Items.Cast(Of String).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n)
            Assert.Equal({"a.001", "b.002"}, listed)
            ' TextBox5 was set to "old" before the drop, so this checks that a drop clears it.
            Assert.Equal("", form.Find(Of TextBox)("TextBox5").Text)
            Assert.True(form.Find(Of Button)("Button3").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DroppingAFileOrTwoPathsShowsAMessageAndListsNothing()
        Dim folder As String = NewFolder()
        Dim plain As String = Path.Combine(folder, "plain.txt")
        File.WriteAllText(plain, "x")
        Using form As DropForm = ShownForm()
            ' There are two cases, a single plain file and the same folder given twice, and each
            ' must raise exactly one dialog and leave the list empty.
            For Each paths In {({plain}), ({folder, folder})}
                Assert.Equal(1, DialogsDuring(form, Sub() form.Drop(paths)))
                Assert.Empty(form.Find(Of ListBox)("ListBox1").Items)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothLists()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.001"), "a")
        Using form As DropForm = ShownForm()
            form.Drop(folder)
            form.Find(Of TextBox)("TextBox5").Text = "renamed"
            form.Find(Of Button)("Button2").PerformClick()
            Assert.Empty(form.Find(Of ListBox)("ListBox1").Items)
            Assert.Equal("", form.Find(Of TextBox)("TextBox5").Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsItsMessage()
        Using form As DropForm = ShownForm()
            Assert.Equal(1, DialogsDuring(form, Sub() form.Find(Of Button)("Button1").PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub GoRenamesTheVolumesByTheirNumbers()
        ' Needs stubs/register-winrar to have run, as .ci/run does. The data are volumes 1, 2, 11
        ' and 12 of one 12-volume set made with Debian's rar; each lists alone.
        Dim folder As String = NewFolder()
        Dim data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        For Each volume In {"01", "02", "11", "12"}
            ' The copies get unrelated names and extensions, so the expected names can come only
            ' from each file's content.
            File.Copy(Path.Combine(data, "set.part" & volume & ".rar"), Path.Combine(folder, "wrong" & volume & ".bin"))
        Next
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not an archive")
        ' Volumes 1 and 2 swapped: each one's new name is taken by the other.
        Dim swapped As String = NewFolder()
        File.Copy(Path.Combine(data, "set.part01.rar"), Path.Combine(swapped, "movie.r00"))
        File.Copy(Path.Combine(data, "set.part02.rar"), Path.Combine(swapped, "movie.rar"))
        Using form As DropForm = ShownForm()
            Dim go As Button = form.Find(Of Button)("Button3")
            Dim renamed = form.Find(Of TextBox)("TextBox5")
            Dim names = Function(f As String) Directory.GetFiles(f).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n)
            Dim runGo = Sub(f As String)
                            form.Drop(f)
                            form.Find(Of TextBox)("TextBox2").Text = "movie"
                            go.PerformClick()
                            ' Go finishes asynchronously, so this loop pumps messages until the
                            ' button is disabled again or 60 seconds pass; the assertion that
                            ' follows fails the test on a timeout.
                            Dim deadline As Date = Date.Now.AddSeconds(60)
                            Do While go.Enabled AndAlso Date.Now < deadline
                                Application.DoEvents()
                                Threading.Thread.Sleep(10)
                            Loop
                            Assert.False(go.Enabled)
                        End Sub
            runGo(folder)
            ' Volume 1 becomes movie.rar, and a later volume n becomes .r followed by n − 2 in two
            ' digits, so volume 2 is r00, 11 is r09 and 12 is r10; notes.txt keeps its name.
            Assert.Equal({"movie.r00", "movie.r09", "movie.r10", "movie.rar", "notes.txt"}, names(folder))
            ' Blank lines are dropped and the rest sorted, leaving one line per file, with the
            ' text file reported as not supported.
            Assert.Equal({"File not supported", "movie.r00", "movie.r09", "movie.r10", "movie.rar"}, renamed.Lines.Where(Function(l) l <> "").OrderBy(Function(l) l))
            ' Neither is renamed; each target is listed with the reason.
            runGo(swapped)
            Assert.Equal({"movie.r00", "movie.rar"}, names(swapped))
            ' Only the count of non-empty lines is checked for the swapped pair, and it comes from
            ' this run alone, since a drop clears TextBox5.
            Assert.Equal(4, renamed.Lines.Where(Function(l) l <> "").Count)
        End Using
    End Sub
End Class

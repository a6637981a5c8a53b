' Jobs 1, 2, 3, 6 and 7 through a real frmMain, shown under Xvfb, with the working directory two
' levels below a temporary XDrive.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder under the temp path, so tests share no files;
    ''' Dispose deletes the folder recursively.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Kept in a field so Dispose can close any window a test left open.
    ''' </summary>
    Private form As frmMain

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(root, "XDrive"))
        ' root/a/b sits two levels below root, which also holds XDrive, so the form reaches XDrive
        ' through the working directory set below.
        Directory.CreateDirectory(Path.Combine(root, "a", "b"))
        ' File order differs from name order; X-Three has no exe.
        AddProgram("One", "Zeta", True)
        AddProgram("Two", "Alpha", True)
        AddProgram("Three", "Orphan", False)
        ' Set only after every file exists; Dispose moves the working directory back to the temp
        ' path before deleting root.
        Directory.SetCurrentDirectory(Path.Combine(root, "a", "b"))
    End Sub

    Private Sub AddProgram(fileName As String, software As String, withExe As Boolean)
        Dim baseName As String = Path.Combine(root, "XDrive", "X-" & fileName)
        ' {0} is the software name and {1} a line feed, so "Zeta" gives Soft.Version=vZeta, Ini
        ' Revision=rZeta and so on; the asserts look for exactly these prefixed values.
        File.WriteAllText(baseName & ".ini", String.Format("[Version]{1}Software={0}{1}Soft.Version=v{0}{1}" &
            "Ini Revision=r{0}{1}Ini Author=a{0}{1}Ini Rev.Author=ra{0}{1}Ini Date=d{0}{1}Launcher=l{0}{1}",
            software, vbLf))
        If withExe Then
            ' Stands in for the portable program: leaves a mark beside itself when it runs.
            File.WriteAllText(baseName & ".exe", "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
            ' Waiting for chmod to finish makes the script executable before any test can run it.
            Process.Start("chmod", "+x " & baseName & ".exe").WaitForExit()
        End If
    End Sub

    Private Function ShowMain() As ListView
        form = New frmMain()
        form.Show()
        ' Find searches nested controls too; indexing (0) throws if no control has that name.
        Return CType(form.Controls.Find("lstPrograms", True)(0), ListView)
    End Function

    Private Shared Function WaitFor(done As Func(Of Boolean)) As Boolean
        ' Polls for up to 20 seconds, pumping the message loop with DoEvents so work posted to the
        ' form can land; the final check is returned so the caller can assert on it.
        Dim limit As DateTime = DateTime.Now.AddSeconds(20)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    Private Shared Sub Click(list As ListView, item As String)
        ' Looks the menu item up by its Name and raises its Click without opening the menu.
        list.ContextMenuStrip.Items(item).PerformClick()
    End Sub

    <Fact>
    Public Sub ListsTheProgramsThatHaveAnExeSortedByName()
        Dim list As ListView = ShowMain()
        Dim rows = list.Items.Cast(Of ListViewItem)().Select(
            Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
        ' Only One and Two have an exe, and rows follow Software rather than file name, so X-Two
        ' (Alpha) comes before X-One (Zeta); the columns are software, version and revision.
        Assert.Equal({"Alpha|vAlpha|rAlpha", "Zeta|vZeta|rZeta"}, rows)
    End Sub

    <Fact>
    Public Sub AttachesEachIconToTheItemOfItsProgram()
        Dim list As ListView = ShowMain()
        ' Icons may arrive after Show returns, so the test waits until every item has a non-empty
        ' ImageKey before checking that each key equals the item text.
        Assert.True(WaitFor(Function() list.Items.Cast(Of ListViewItem)().All(Function(i) i.ImageKey <> "")))
        Assert.All(list.Items.Cast(Of ListViewItem)(), Sub(i) Assert.Equal(i.Text, i.ImageKey))
    End Sub

    <Fact>
    Public Sub ExecuteStartsTheSelectedProgramAndNothingWithoutSelection()
        Dim list As ListView = ShowMain()
        ' With nothing selected this click must start no program, which the last assert checks.
        Click(list, "ExecuteToolStripMenuItem")
        ' Item 1 is Zeta, which comes from X-One, so only X-One.exe.ran is expected.
        list.Items(1).Selected = True
        Click(list, "ExecuteToolStripMenuItem")
        Assert.True(WaitFor(Function() File.Exists(Path.Combine(root, "XDrive", "X-One.exe.ran"))))
        Assert.False(File.Exists(Path.Combine(root, "XDrive", "X-Two.exe.ran")))
    End Sub

    <Fact>
    Public Sub XCreditsShowsTheSelectedProgramAndOkClosesIt()
        Dim list As ListView = ShowMain()
        list.Items(0).Selected = True
        Click(list, "XCreditsToolStripMenuItem")
        Dim credits As Form = Application.OpenForms.OfType(Of frmAboutAuthor)().Single()
        ' fraData shows the software name; the labels show Ini Author, Ini Revision, Ini
        ' Rev.Author, Ini Date and Launcher of Alpha, in that order.
        Assert.Equal({"Alpha", "aAlpha", "rAlpha", "raAlpha", "dAlpha", "lAlpha"},
            {"fraData", "lblAuthor", "lblRevision", "lblRevAuthor", "lblDate", "lblLauncher"}.Select(
                Function(name) credits.Controls.Find(name, True)(0).Text))
        CType(credits.Controls.Find("OKButton", True)(0), Button).PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of frmAboutAuthor)())
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheIconThread()
        ShowMain()
        ' Reads the private instance field named Thread by reflection, so renaming that field
        ' breaks this test.
        Dim iconThread = CType(GetType(frmMain).GetField("Thread", Reflection.BindingFlags.NonPublic Or
            Reflection.BindingFlags.Instance).GetValue(form), Threading.Thread)
        form.Close()
        ' Checked right after Close with no wait, so Close itself must let the thread finish.
        Assert.False(iconThread.IsAlive)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the form only if a test opened it and did not close it.
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(root, True)
    End Sub
End Class

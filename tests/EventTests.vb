' The handlers of License Enter, Approvals Delete, Help > Contents, Help > About and File > Exit.
Public Class EventTests

    <Fact>
    Sub EnterStoresKeyAndModeAndShowsTheRefusal()
        Reset()
        Using f As RAAS.Form1 = Start()
            Grant(f, "admin", "SecAdmin")
            f.MenuItem7.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage3
            ' The key is saved as typed even though the label then reports it invalid, and the
            ' test checks both the stored row and the refusal text.
            f.TextBox31.Text = "31/12/2099-0000ABCD"
            f.CheckBox16.Checked = True
            f.Button2.PerformClick()
            Dim row As DataRow = Sql("select LicenseKey, intmode from settings").Rows(0)
            Assert.Equal("31/12/2099-0000ABCD", row("LicenseKey"))
            Assert.True(row("intmode"))
            Assert.Equal("The license key is invalid.", f.LinkLabel1.Text)
        End Using
    End Sub

    <Fact>
    Sub DeleteRemovesTheOpenedChangeOnlyAfterYes()
        Reset()
        Dim keep As Integer = AddChange("Dev", "T-1", "select 1", "alice", False)
        Dim gone As Integer = AddChange("Dev", "T-2", "select 2", "alice", False)
        Using f As RAAS.Form1 = Start()
            Grant(f, "bob", "SecApprove")
            f.MenuItem5.PerformClick()
            OpenChange(f, gone)
            ' The harness's timer clicks the message-box button whose label equals Answer, so "No"
            ' must leave both changes in the grid.
            Answer = "No"
            f.Button3.PerformClick()
            Assert.Equal(keep & "," & gone, GridIDs(f))
            Answer = "Yes"
            f.Button3.PerformClick()
            ' Shown holds each message box text the timer has answered, so its last entry is the
            ' confirmation just given.
            Assert.Equal("Are you sure you wish to delete ChangeID " & gone & "?", Shown.Last())
            Assert.Equal(CStr(keep), GridIDs(f))
            Assert.Equal(1, Sql("select count(*) from sqlchanges").Rows(0)(0))
            Assert.Equal("No Item Selected", f.GroupBox1.Text)
        End Using
    End Sub

    <Fact>
    Sub ContentsHandsRaasHtmToTheHelpViewer()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "raas-help")
        IO.Directory.CreateDirectory(dir)
        Dim viewer As String = IO.Path.Combine(dir, "viewer")
        Dim got As String = IO.Path.Combine(dir, "arg")
        IO.File.Delete(got)
        ' The fake viewer writes its first argument to a .tmp file and then renames it. The
        ' polling loop therefore never reads a half-written file.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & got & ".tmp && mv " & got & ".tmp " & got & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Reset()
        Using f As RAAS.Form1 = Start()
            f.MenuItem9.PerformClick()
            Dim waited As Integer = 0
            ' The viewer script runs apart from the test, so this polls every 100 ms and stops
            ' once the file appears or after 101 tries, about ten seconds.
            Do Until IO.File.Exists(got) Or waited > 100
                Threading.Thread.Sleep(100)
                waited += 1
            Loop
            Assert.Equal(IO.Path.Combine(Application.StartupPath, "RAAS.htm"), IO.File.ReadAllText(got).Trim())
            Dim beside As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RAAS.htm")
            ' Besides the path handed to the viewer, the help page must also be deployed next to
            ' the test assembly with real content.
            Assert.Contains("Submit", IO.File.ReadAllText(beside))
        End Using
    End Sub

    <Fact>
    Sub AboutNamesTheProgram()
        Reset()
        Using f As RAAS.Form1 = Start()
            f.MenuItem10.PerformClick()
            Assert.Equal("RAAS Workflow Manager 1.0.0", Shown.Last())
        End Using
    End Sub

    <Fact>
    Sub ExitClosesTheMainWindow()
        Reset()
        ' The form is not in a Using block, because Exit is expected to dispose of it, which the
        ' assertion checks through IsDisposed.
        Dim f As RAAS.Form1 = Start()
        f.MenuItem2.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

End Class

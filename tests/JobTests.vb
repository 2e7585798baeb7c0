' The jobs of the first commit, driven through Form1 as a user drives it, against the stand-in.
' Submit, Approve and Script sit behind the licence check: each test gives the user the right itself.
Public Class JobTests

    ''' <summary>
    ''' Submits the form twice after a refusal, checking what reaches each column of sqlchanges,
    ''' including the user name and an unapproved flag.
    ''' </summary>
    <Fact>
    Sub SubmitStoresLabelsValuesSqlAndSubmitter()
        Reset()
        AddFields()
        ' Marking Ticket as having values, with the single value T-0, is what makes the test
        ' expect Input2 to open already showing T-0 rather than being blank.
        Sql("update inputfields set hasvalues = 1 where fcaption = 'Ticket'; insert into inputfieldvalues (inputfieldid,fvalue) select id,'T-0' from inputfields where fcaption = 'Ticket'")
        Using f As RAAS.Form1 = Start()
            Grant(f, "alice", "SecSubmit")
            f.MenuItem4.PerformClick()
            ' The controls are named by slot, so Input1 is the first field AddFields creates, and
            ' here it is a ComboBox offering Dev and Prod.
            Dim env As ComboBox = f.Panel3.Controls("Input1")
            Assert.Equal({"Dev", "Prod"}, env.Items.Cast(Of String)())
            Assert.Equal("T-0", f.Panel3.Controls("Input2").Text)
            env.Text = "Prod"
            f.Panel3.Controls("Input2").Text = "T-7"
            ' This is 18 characters of prefix, 4001 x's and a closing quote, so 4020 in all; the
            ' later assertion expects SQLText to hold every one of them.
            Dim longSql As String = "update t set x = '" & New String("x"c, 4001) & "'"
            f.Panel3.Controls("SQLCommand").Text = longSql
            CType(f.Panel3.Controls("InputButton"), Button).PerformClick()

            ' Reset leaves sqlchanges empty, so the first row is the request just submitted.
            Dim row As DataRow = Sql("select * from sqlchanges").Rows(0)
            Assert.Equal("Your request was submitted successfully." & vbCrLf & vbCrLf & "Your ChangeID is: " & row("RequestsID"), Shown.Last())
            ' Labels come from the field captions and values from the inputs, in slot order;
            ' Field1 is the environment and Field2 the ticket.
            Assert.Equal(New Object() {"Environment", "Prod", "Ticket", "T-7", longSql, "alice", False},
                         {row("Field1Label"), row("Field1Value"), row("Field2Label"), row("Field2Value"), row("SQLText"), row("SubmittedBy"), row("Approved")})
            ' Only two fields exist, so the third label slot stays null rather than empty.
            Assert.True(IsDBNull(row("Field3Label")))
            ' A successful submit clears the SQL box, so the second and third submits below carry
            ' an empty SQL text.
            Assert.Equal("", f.Panel3.Controls("SQLCommand").Text)

            ' A value too long for its column is refused with the server's message; the next submit goes through.
            f.Panel3.Controls("Input2").Text = New String("x"c, 256)
            ' 256 characters is more than Field2Value takes, and the expected message names that
            ' column.
            CType(f.Panel3.Controls("InputButton"), Button).PerformClick()
            Assert.Contains("Field2Value", Shown.Last())
            f.Panel3.Controls("Input2").Text = "T-8"
            CType(f.Panel3.Controls("InputButton"), Button).PerformClick()
            Assert.StartsWith("Your request was submitted successfully.", Shown.Last())
            ' Two rows rather than three shows that the refused submit wrote nothing.
            Assert.Equal(2, Sql("select count(*) from sqlchanges").Rows(0)(0))
        End Using
    End Sub

    ''' <summary>
    ''' Each criterion is searched once with the approved box set or cleared, and the listed IDs and
    ''' the grid caption are compared.
    ''' </summary>
    <Fact>
    Sub ApprovalsSearchByEachCriterion()
        Reset()
        AddFields()
        ' a and c are approved and b is not, so the approved and unapproved searches below split
        ' them.
        Dim a As Integer = AddChange("Dev", "T-1", "select 1", "alice", True)
        Dim b As Integer = AddChange("Prod", "T-2", "update x", "bob", False)
        Dim c As Integer = AddChange("Prod", "T-3", "select 3", "alice", True)
        ' Moving c's submit date away from today leaves a as the only approved change found by the
        ' Submit Date search.
        Sql("update sqlchanges set submitdate = '2020-01-02 10:00' where requestsid = @0", c)
        ' Region is added after the changes, so none of them carries it and searching on it finds
        ' nothing.
        Sql("insert into inputfields (fcaption,ftype,forder,hasvalues) values ('Region','TextBox',3,0)")
        Using f As RAAS.Form1 = Start()
            Grant(f, "bob", "SecApprove")
            f.MenuItem5.PerformClick()
            ' Opening the view lists only unapproved changes, which is b alone.
            Assert.Equal(CStr(b), GridIDs(f))
            ' Each row holds the criterion, the value, 1 for approved, the expected comma-joined
            ' IDs, and the expected caption or Nothing to skip that check. For example, SQL Text
            ' "elect" matches "select 1" and "select 3" but not "update x", giving a and c.
            For Each t As String() In {
                    New String() {"(All Items)", "", "1", a & "," & c, "Change Requests where  approved is True "},
                    New String() {"Change ID", CStr(b), "0", CStr(b), "Change Requests where RequestsID = '" & b & "' and  approved is False "},
                    New String() {"Change ID", CStr(b), "1", "", Nothing},
                    New String() {"Submitted By", "alice", "1", a & "," & c, "Change Requests where submittedby = 'alice' and  approved is True "},
                    New String() {"Submit Date", Today.ToString("yyyy-MM-dd"), "1", CStr(a), Nothing},
                    New String() {"SQL Text", "elect", "1", a & "," & c, Nothing},
                    New String() {"Environment", "Prod", "1", CStr(c), "Change Requests where Environment = 'Prod' and  approved is True "},
                    New String() {"Region", "East", "1", "", Nothing},
                    New String() {"Ticket", "T-2", "0", CStr(b), Nothing}}
                f.ComboBox9.SelectedItem = t(0)
                ' Some criteria take their value from ComboBox17 and others from TextBox17, so the
                ' value goes into whichever one the chosen criterion shows.
                If f.ComboBox17.Visible Then f.ComboBox17.Text = t(1) Else f.TextBox17.Text = t(1)
                ' Change ID b with the box set finds nothing, because b is unapproved; the same
                ' box also limits every other search.
                f.CheckBox1.Checked = t(2) = "1"
                f.Button6.PerformClick()
                Assert.Equal(t(3), GridIDs(f))
                If t(4) IsNot Nothing Then Assert.Equal(t(4), f.DataGrid1.CaptionText)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A change opened from the approval list can be edited in GroupBox1, and saving it rewrites
    ''' the same row.
    ''' </summary>
    <Fact>
    Sub OpenByDoubleClickAndUpdate()
        Reset()
        AddFields()
        Dim a As Integer = AddChange("Dev", "T-1", "select 1", "alice", False)
        Using f As RAAS.Form1 = Start()
            Grant(f, "bob", "SecApprove")
            f.MenuItem5.PerformClick()
            ' Loading the change fills GroupBox1 with the same slot-named controls as the submit
            ' view.
            OpenChange(f, a)
            Assert.Equal("ChangeID " & a & " - Submitted by: alice - Unapproved", f.GroupBox1.Text)
            Assert.Equal({"Dev", "T-1", "select 1"}, {f.GroupBox1.Controls("Input1").Text, f.GroupBox1.Controls("Input2").Text, f.GroupBox1.Controls("SQLCommand").Text})
            f.GroupBox1.Controls("Input1").Text = "Prod"
            f.GroupBox1.Controls("SQLCommand").Text = "select 2"
            CType(f.GroupBox1.Controls("InputButton"), Button).PerformClick()
            ' Saving from GroupBox1 reports an update of a rather than a new ChangeID, and the row
            ' is then read back by a's ID.
            Assert.StartsWith("Update of ChangeID " & a, Shown.Last())
            Dim row As DataRow = Sql("select * from sqlchanges where requestsid = @0", a).Rows(0)
            Assert.Equal(New Object() {"Environment", "Prod", "Ticket", "T-1", "select 2"}, {row("Field1Label"), row("Field1Value"), row("Field2Label"), row("Field2Value"), row("SQLText")})

            ' The same length limit as on submit applies to updates; the next save with a valid
            ' value goes through.
            f.GroupBox1.Controls("Input2").Text = New String("x"c, 256)
            CType(f.GroupBox1.Controls("InputButton"), Button).PerformClick()
            Assert.Contains("Field2Value", Shown.Last())
            f.GroupBox1.Controls("Input2").Text = "T-2"
            CType(f.GroupBox1.Controls("InputButton"), Button).PerformClick()
            Assert.StartsWith("Update of ChangeID " & a, Shown.Last())
            Assert.Equal("T-2", Sql("select field2value from sqlchanges where requestsid = @0", a).Rows(0)(0))
        End Using
    End Sub

    ''' <summary>
    ''' Approving records the approver and unapproving clears them, and the change stays editable
    ''' afterwards.
    ''' </summary>
    <Fact>
    Sub ApproveAndUnapprove()
        Reset()
        AddFields()
        Dim a As Integer = AddChange("Dev", "T-1", "select 1", "alice", False)
        Using f As RAAS.Form1 = Start()
            Grant(f, "bob", "SecApprove")
            f.MenuItem5.PerformClick()
            OpenChange(f, a)
            ' Button7 approves, and the approver stored is the user the rights were given to, not
            ' the submitter.
            f.Button7.PerformClick()
            Dim row As DataRow = Sql("select approved, approvedby from sqlchanges").Rows(0)
            Assert.Equal(New Object() {True, "bob"}, row.ItemArray)
            Assert.Equal("ChangeID " & a & " - Submitted by: alice - Approved by bob", f.GroupBox1.Text)
            ' a was the only change and is now approved, so the unapproved list is empty.
            Assert.Equal("", GridIDs(f))

            f.Button8.PerformClick()
            ' Unapproving stores an empty string in approvedby, not null.
            Assert.Equal(New Object() {False, ""}, Sql("select approved, approvedby from sqlchanges").Rows(0).ItemArray)
            ' Once unapproved, the caption no longer names the submitter.
            Assert.Equal("ChangeID " & a & " - Unapproved", f.GroupBox1.Text)
            f.GroupBox1.Controls("SQLCommand").Text = "select 9"
            CType(f.GroupBox1.Controls("InputButton"), Button).PerformClick()
            Assert.Equal("select 9", Sql("select sqltext from sqlchanges").Rows(0)(0))
        End Using
    End Sub

    ''' <summary>
    ''' Builds scripts from one or two criteria. Only approved matches go into the script, and
    ''' unapproved ones are listed in a separate Form2 window.
    ''' </summary>
    <Fact>
    Sub ScriptListsApprovedMatchesAndShowsUnapprovedOnes()
        Reset()
        AddFields()
        Sql("insert into users (userid,type,password,submit,admin,script,approve) values ('alice','RAAS','x',1,0,0,0),('bob','RAAS','x',1,0,0,0)")
        Dim a As Integer = AddChange("Dev", "T-1", "select 1", "alice", True)
        Dim b As Integer = AddChange("Prod", "T-2", "select 2", "bob", True)
        Dim c As Integer = AddChange("Prod", "T-3", "select 3", "alice", False)
        ' As in the approval test, Region is added after every change, so no change carries it.
        Sql("insert into inputfields (fcaption,ftype,forder,hasvalues) values ('Region','TextBox',3,0)")
        Using f As RAAS.Form1 = Start()
            Grant(f, "carol", "SecScript")
            f.MenuItem6.PerformClick()
            ' A field that the newest change does not carry matches no change.
            f.ComboBox10.SelectedItem = "Region"
            ' From reads its lower bound from TextBox18 and its upper bound from TextBox19.
            f.ComboBox11.SelectedItem = "From"
            f.TextBox18.Text = "East"
            f.TextBox19.Text = "West"
            f.Button9.PerformClick()
            Assert.DoesNotContain("Print 'ChangeID:", f.RichTextBox1.Text)
            ' The cursor is restored even when the search finds nothing.
            Assert.Equal(Cursors.Default, f.Cursor)

            f.ComboBox10.SelectedItem = "Submitted By"
            f.ComboBox11.SelectedItem = "="
            f.ComboBox12.Text = "alice"
            f.Button9.PerformClick()
            ' alice has a and c, but c is unapproved, so the script holds a only, framed by the
            ' start and complete prints, with each statement followed by Go.
            Assert.EndsWith("-- Script Criteria: (submittedby = 'alice') and approved = 1 " & vbCrLf & vbCrLf &
                            "Print 'RAAS Script Starting'" & vbCrLf & "Go" & vbCrLf & vbCrLf &
                            "Print 'ChangeID: " & a & "'" & vbCrLf & "Go" & vbCrLf & vbCrLf & "select 1" & vbCrLf & "Go" & vbCrLf & vbCrLf &
                            "Print 'RAAS Script Complete'" & vbCrLf & "Go", f.RichTextBox1.Text)
            ' The unapproved match c is listed one ID per line in the newest Form2, which is
            ' closed before the next search.
            Dim unapproved As RAAS.Form2 = Application.OpenForms.OfType(Of RAAS.Form2)().Last()
            Assert.Equal(c & vbCrLf, unapproved.RichTextBox1.Text)
            unapproved.Close()

            f.Button10.PerformClick()
            ' Button10 copies the whole script text to the clipboard.
            Assert.Equal(f.RichTextBox1.Text, Clipboard.GetText())

            f.ComboBox10.SelectedItem = "Request ID"
            f.ComboBox11.SelectedItem = "From"
            f.TextBox18.Text = CStr(a)
            f.TextBox19.Text = CStr(b)
            ' The range a to b includes both ends, so both changes appear.
            f.Button9.PerformClick()
            Assert.Contains("Print 'ChangeID: " & a & "'", f.RichTextBox1.Text)
            Assert.Contains("Print 'ChangeID: " & b & "'", f.RichTextBox1.Text)

            f.ComboBox11.SelectedItem = "="
            f.TextBox18.Text = CStr(a)
            ' CheckBox10 adds a second criterion. ID a submitted by bob matches nothing, because a
            ' is alice's.
            f.CheckBox10.Checked = True
            f.ComboBox21.SelectedItem = "Submitted By"
            f.ComboBox20.SelectedItem = "="
            f.ComboBox23.Text = "bob"
            f.Button9.PerformClick()
            Assert.DoesNotContain("Print 'ChangeID:", f.RichTextBox1.Text)

            ' With CheckBox13 set, a change meeting either criterion is listed: a by its ID and b
            ' by its submitter.
            f.CheckBox13.Checked = True
            f.Button9.PerformClick()
            Assert.Contains("Print 'ChangeID: " & a & "'", f.RichTextBox1.Text)
            Assert.Contains("Print 'ChangeID: " & b & "'", f.RichTextBox1.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Saving the field slots replaces every field AddFields made, and reopening the tab reads them
    ''' back.
    ''' </summary>
    <Fact>
    Sub AdminFieldsSaveReplacesThemAndReopeningFillsTheSlots()
        Reset()
        AddFields()
        Using f As RAAS.Form1 = Start()
            Grant(f, "admin", "SecAdmin")
            f.MenuItem7.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage1
            f.TextBox1.Text = "Region"
            f.ComboBox1.Text = "ComboBox"
            ' The values are separated by semicolons, and each one becomes its own
            ' inputfieldvalues row.
            f.TextBox2.Text = "East;West"
            f.TextBox3.Text = "Reason"
            f.ComboBox2.Text = "TextBox"
            ' An empty values box stores hasvalues as False for that field.
            f.TextBox4.Text = ""
            f.Button1.PerformClick()
            Assert.Equal("Fields were updated successfully.", Shown.Last())
            ' The order is taken from slot position, 1 and 2, and only these two fields remain.
            Assert.Equal("Region,ComboBox,1,True;Reason,TextBox,2,False",
                         String.Join(";", Sql("select fcaption,ftype,forder,hasvalues from inputfields order by forder").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray))))
            Assert.Equal("East,West", String.Join(",", Sql("select fvalue from inputfieldvalues v join inputfields f on f.id = v.inputfieldid").Rows.Cast(Of DataRow).Select(Function(r) r(0))))

            ' The boxes are cleared so that the assertion after reopening can only pass if the
            ' menu refills them from the database.
            For Each t As TextBox In {f.TextBox1, f.TextBox2, f.TextBox3}
                t.Text = ""
            Next
            f.MenuItem7.PerformClick()
            Assert.Equal({"Region", "ComboBox", "East;West", "Reason", "TextBox"}, {f.TextBox1.Text, f.ComboBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.ComboBox2.Text})
        End Using
    End Sub

    ''' <summary>
    ''' Adds, reloads, edits and deletes users on the second admin tab, checking the stored rows
    ''' after each step.
    ''' </summary>
    <Fact>
    Sub AdminUsersAddPickUpdateAndDelete()
        Reset()
        Using f As RAAS.Form1 = Start()
            Grant(f, "admin", "SecAdmin")
            f.MenuItem7.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage2
            f.TextBox20.Text = "carol"
            ' "RAAS User" is stored as type RAAS and "Windows Integrated" as Integrated.
            f.ComboBox14.SelectedItem = "RAAS User"
            f.TextBox21.Text = "pw"
            f.CheckBox2.Checked = True
            f.CheckBox3.Checked = True
            f.Button11.PerformClick()
            Assert.Equal("User was added successfully.", Shown.Last())
            ' Adding carol a second time is refused with a message naming her.
            f.Button11.PerformClick()
            Assert.Contains("carol", Shown.Last())
            ' The checkboxes stay set, so dave also gets submit and approve. His Integrated type
            ' stores an empty password.
            f.TextBox20.Text = "dave"
            f.ComboBox14.SelectedItem = "Windows Integrated"
            f.Button11.PerformClick()
            Assert.Equal("carol,RAAS,pw,True,True,False,False;dave,Integrated,,True,True,False,False",
                         String.Join(";", Sql("select userid,type,password,submit,approve,script,admin from users where userid <> 'admin' order by userid").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray))))

            ' ComboBox16 is filled when its DropDown event is raised, and the list includes admin.
            Raise(f.ComboBox16, "DropDown")
            Assert.Equal({"admin", "carol", "dave"}, f.ComboBox16.Items.Cast(Of String)())
            f.ComboBox16.SelectedItem = "dave"
            Assert.Equal("Windows Integrated", f.ComboBox15.Text)
            ' An Integrated user has no password box.
            Assert.False(f.TextBox22.Visible)
            f.ComboBox16.SelectedItem = "carol"
            Assert.Equal({"RAAS User", "pw"}, {f.ComboBox15.Text, f.TextBox22.Text})
            ' CheckBox9, 8, 7 and 6 show submit, approve, script and admin, in that order.
            Assert.Equal({True, True, False, False}, {f.CheckBox9.Checked, f.CheckBox8.Checked, f.CheckBox7.Checked, f.CheckBox6.Checked})

            f.CheckBox7.Checked = True
            f.TextBox22.Text = "pw2"
            f.Button12.PerformClick()
            Assert.Equal(New Object() {"pw2", True}, Sql("select password, script from users where userid = 'carol'").Rows(0).ItemArray)
            ' 51 characters is refused with a message naming Password, and the stored password
            ' stays pw2.
            f.TextBox22.Text = New String("p"c, 51)
            f.Button12.PerformClick()
            Assert.Contains("Password", Shown.Last())
            Assert.Equal("pw2", Sql("select password from users where userid = 'carol'").Rows(0)(0))

            f.ComboBox16.SelectedItem = "dave"
            ' Both a No and a Cancel answer leave dave in place and still selected.
            For Each no As String In {"No", "Cancel"}
                Answer = no
                f.Button14.PerformClick()
                Assert.Equal("Are you sure you wish to delete user dave?", Shown.Last())
                Assert.Equal("dave", f.ComboBox16.Text)
            Next
            Answer = "Yes"
            f.Button14.PerformClick()
            ' A Yes answer shows the confirmation question and then the success message, as the
            ' last two entries.
            Assert.Equal("Are you sure you wish to delete user dave?", Shown(Shown.Count - 2))
            Assert.Equal("User deleted successfully.", Shown.Last())
            Assert.Equal(0, Sql("select count(*) from users where userid = 'dave'").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Sub ViewsStayShutWithoutTheRight()
        Reset()
        AddFields()
        Using f As RAAS.Form1 = Start()
            ' No right is given here, so every one of the four menus refuses.
            For Each m As MenuItem In {f.MenuItem4, f.MenuItem5, f.MenuItem6, f.MenuItem7}
                m.PerformClick()
            Next
            Assert.Equal(Enumerable.Repeat("You do not have access to this tab.", 4), Shown)
            Assert.Equal(0, f.Panel3.Controls.Count)
            Assert.Equal(0, f.GroupBox1.Controls.Count)
            ' The refused views build nothing. ComboBox10 keeps its single item and the field
            ' boxes stay empty.
            Assert.Equal(1, f.ComboBox10.Items.Count)
            Assert.Equal("", f.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Sub CheckLoginGivesRightsOnlyForTheRightPassword()
        Reset()
        Using f As RAAS.Form1 = Start()
            f.CheckLogin("admin", "wrong")
            Assert.Equal({False, False, False, False}, {GetField(f, "SecSubmit"), GetField(f, "SecScript"), GetField(f, "SecApprove"), GetField(f, "SecAdmin")})
            ' CheckLogin on its own gives all four rights for the right password; the licence
            ' check that removes three of them happens elsewhere, in the login button.
            f.CheckLogin("admin", "admin")
            Assert.Equal({True, True, True, True}, {GetField(f, "SecSubmit"), GetField(f, "SecScript"), GetField(f, "SecApprove"), GetField(f, "SecAdmin")})
        End Using
    End Sub

End Class

Imports System.Data.SqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox

#End Region
    ''' <summary>
    ''' Replaces the whole field setup. Both tables are emptied first, then up to eight rows are
    ''' written back from the setup controls. Row N takes its caption from TextBox(2N-1), its
    ''' semicolon-separated values from TextBox(2N) and its control type from ComboBoxN, and it is
    ''' stored with forder N.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cn.Open()
        Dim cm As New SqlCommand()
        cm.Connection = cn
        ' Both tables are cleared with the same reused command. cn is closed again before the
        ' first row's block reopens it.
        cm.CommandText = "delete from inputfields"
        cm.ExecuteNonQuery()
        cm.CommandText = "delete from inputfieldvalues"
        cm.ExecuteNonQuery()
        cn.Close()
        ' A row is written only when its caption box has text. A blank caption drops that field
        ' entirely, because the delete above has already removed the old definition.
        If TextBox1.Text <> "" Then
            Dim i1 As Integer
            Dim values1() As String
            cn.Open()
            ' hasvalues is 1 exactly when the values box has text. LoadInputControls reads this
            ' flag to decide whether to query inputfieldvalues when it builds the control.
            If TextBox2.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,1,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,1,1)"
            End If
            ' cm is reused for every statement in this handler, so its parameters are cleared each
            ' time and each statement carries only its own values.
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox1.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox1.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox2.Text <> "" Then
                ' Split keeps empty pieces. "Red;Blue;" gives three entries, the last one an empty
                ' string, and each entry becomes its own inputfieldvalues row.
                values1 = Split(TextBox2.Text, ";")

                cn.Open()
                For i1 = 0 To values1.Length - 1
                    ' The new field's id is looked up by caption rather than returned from the
                    ' insert. If two setup rows share a caption, each value is attached to every
                    ' inputfields row with that caption.
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values1(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox1.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If

        End If
        ' Rows 2 through 8 below repeat row 1's steps with their own controls and forder values 2
        ' to 8.
        If TextBox3.Text <> "" Then
            Dim i1 As Integer
            Dim values2() As String
            cn.Open()
            If TextBox4.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,2,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,2,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox3.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox2.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox4.Text <> "" Then
                values2 = Split(TextBox4.Text, ";")

                cn.Open()
                For i1 = 0 To values2.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values2(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox3.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        If TextBox5.Text <> "" Then
            Dim i1 As Integer
            Dim values3() As String
            cn.Open()
            If TextBox6.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,3,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,3,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox5.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox3.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox6.Text <> "" Then
                values3 = Split(TextBox6.Text, ";")

                cn.Open()
                For i1 = 0 To values3.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values3(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox5.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        If TextBox7.Text <> "" Then
            Dim i1 As Integer
            Dim values4() As String
            cn.Open()
            If TextBox8.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,4,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,4,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox7.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox4.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox8.Text <> "" Then
                values4 = Split(TextBox8.Text, ";")

                cn.Open()
                For i1 = 0 To values4.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values4(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox7.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        If TextBox9.Text <> "" Then
            Dim i1 As Integer
            Dim values5() As String
            cn.Open()
            If TextBox10.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,5,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,5,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox9.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox5.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox10.Text <> "" Then
                values5 = Split(TextBox10.Text, ";")

                cn.Open()
                For i1 = 0 To values5.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values5(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox9.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        If TextBox11.Text <> "" Then
            Dim i1 As Integer
            Dim values6() As String
            cn.Open()
            If TextBox12.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,6,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,6,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox11.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox6.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox12.Text <> "" Then
                values6 = Split(TextBox12.Text, ";")

                cn.Open()
                For i1 = 0 To values6.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values6(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox11.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        If TextBox13.Text <> "" Then
            Dim i1 As Integer
            Dim values7() As String
            cn.Open()
            If TextBox14.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,7,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,7,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox13.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox7.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox14.Text <> "" Then
                values7 = Split(TextBox14.Text, ";")

                cn.Open()
                For i1 = 0 To values7.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values7(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox13.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If
        ' Row 8 is the last one; there are no setup controls beyond it, matching the Field1 to
        ' Field8 slots that the other methods read from sqlchanges.
        If TextBox15.Text <> "" Then
            Dim i1 As Integer
            Dim values8() As String
            cn.Open()
            If TextBox16.Text = "" Then
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,8,0)"
            Else
                cm.CommandText = "insert into inputfields (fcaption,ftype,forder,hasvalues) values (@fcaption,@ftype,8,1)"
            End If
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@fcaption", TextBox15.Text)
            cm.Parameters.AddWithValue("@ftype", ComboBox8.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            If TextBox16.Text <> "" Then
                values8 = Split(TextBox16.Text, ";")

                cn.Open()
                For i1 = 0 To values8.Length - 1
                    cm.CommandText = "insert into inputfieldvalues (inputfieldid,fvalue) select id,@fvalue from inputfields where fcaption = @fcaption"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@fvalue", values8(i1))
                    cm.Parameters.AddWithValue("@fcaption", TextBox15.Text)
                    cm.ExecuteNonQuery()
                Next
                cn.Close()
            End If
        End If

        ' This message appears after the eighth block whatever was written, including when every
        ' caption box was empty and the tables were only cleared.
        MsgBox("Fields were updated successfully.", MsgBoxStyle.Information, "Fields Updated")
    End Sub
    'Get details of a specific change
    Dim ri As String
    ''' <summary>
    ''' Loads the double-clicked change into GroupBox1's editor controls, and sets its title and
    ''' colour from the change's approval state.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        ' Column 0 of the grid is ChangeID, because BindGrid puts requestsid first. ri keeps this
        ' id for Button7, Button8 and Button3.
        ri = CStr(Me.DataGrid1.Item(Me.DataGrid1.CurrentRowIndex, 0))
        Dim scnt, cnt, columnCnt As Integer
        cn.Open()
        Dim cm As New SqlCommand("select * from sqlchanges where requestsid = @requestsid")
        cm.Connection = cn
        cm.Parameters.AddWithValue("@requestsid", ri)
        Dim dr As SqlDataReader
        dr = cm.ExecuteReader
        dr.Read()
        ' UpdateButton_Click parses the id back out of the "ChangeID <id> - " start of this title,
        ' and Button7 rewrites only the part after the last " - ". Both title forms keep that
        ' shape.
        If dr("Approved") = True Then
            GroupBox1.ForeColor = Color.DarkGreen
            GroupBox1.Text = "ChangeID " & ri & " - Submitted by: " & dr("SubmittedBy") & " - Approved by " & dr("ApprovedBy")
        Else
            GroupBox1.ForeColor = Color.DarkRed
            GroupBox1.Text = "ChangeID " & ri & " - Submitted by: " & dr("SubmittedBy") & " - Unapproved"
        End If
        ' For each of the eight stored label/value slots, the inner loop walks GroupBox1's pairs
        ' from the last control backwards. It fills the value box whose neighbouring label text
        ' equals the stored label, so slots are matched by caption, not by position.
        scnt = 1
        Dim i As Integer
        Do While scnt <= 8
            ' Assumed layout: Controls(0) to Controls(2) are not field controls, and Controls(1)
            ' holds the SQL. After them come pairs with the value at the lower index and its label
            ' right after it. With 11 controls, (11-3)/2 = 4 pairs: labels at 10, 8, 6, 4 and
            ' values at 9, 7, 5, 3.
            columnCnt = GroupBox1.Controls.Count - 2
            cnt = GroupBox1.Controls.Count - 1
            For i = 1 To (GroupBox1.Controls.Count - 3) / 2
                If Not IsDBNull(dr("Field" & scnt & "Label")) Then
                    If GroupBox1.Controls(cnt).Text = dr("Field" & scnt & "Label") Then
                        If Not IsDBNull(dr("Field" & scnt & "Value")) Then
                            GroupBox1.Controls(columnCnt).Text = dr("Field" & scnt & "Value")
                        Else
                            ' A null stored value blanks the box, so text from a previously shown
                            ' change is not left behind.
                            GroupBox1.Controls(columnCnt).Text = ""
                        End If
                    End If
                End If
                columnCnt = columnCnt - 2
                cnt = cnt - 2
            Next
            scnt = scnt + 1
        Loop
        ' The SQL box at Controls(1) is the same index that UpdateButton_Click reads back into
        ' SQLText.
        If IsDBNull(dr("SQLText")) = False Then
            GroupBox1.Controls(1).Text = dr("SQLText")
        Else
            GroupBox1.Controls(1).Text = "None Submitted"
        End If
        cn.Close()
    End Sub
    ''' <summary>
    ''' Set by ComboBox10_SelectedIndexChanged: True once the chosen caption yields at least one
    ''' value, False when the query returns none.
    ''' </summary>
    Private hasVals As Boolean
    Private hasVals2, hasVals3, hasVals4 As Boolean ' the Dataview's filter rows two to four; hasVals is row one's
    ''' <summary>
    ''' Rebinds the grid through BindGrid with a WHERE clause built from ComboBox9's criterion and
    ''' the search term. s1 holds the approval test plus the ORDER BY, so it is always appended
    ''' last.
    ''' </summary>
    Public Sub Search()

        Dim s1 As String
        If CheckBox1.Checked Then
            s1 = " approved = 1 order by requestsid"
        Else
            s1 = " approved <> 1 order by requestsid"
        End If
        ' The fixed criteria map to known columns. Quotes in the term are doubled so the term
        ' stays inside its SQL string literal.
        If ComboBox9.Text = "(All Items)" Then
            BindGrid("where " & s1)
        ElseIf ComboBox9.Text = "Change ID" Then
            BindGrid("where RequestsID = '" & Replace(TextBox17.Text, "'", "''") & "' and " & s1)
        ElseIf ComboBox9.Text = "Submitted By" Then
            BindGrid("where submittedby = '" & Replace(ComboBox17.Text, "'", "''") & "' and " & s1)
        ElseIf ComboBox9.Text = "Submit Date" Then
            ' A date matches a whole day: from the typed date's midnight up to and including
            ' midnight of the next day, via DateAdd(d, 1, ...).
            BindGrid("where submitdate between '" & Replace(TextBox17.Text, "'", "''") & "' and DateAdd(d, 1,'" & Replace(TextBox17.Text, "'", "''") & "') and " & s1)
        ElseIf ComboBox9.Text = "SQL Text" Then
            BindGrid("where SQLText like '%" & Replace(TextBox17.Text, "'", "''") & "%' and " & s1)
        Else
            ' Any other ComboBox9 text is taken as a field caption. The newest change's labels
            ' decide which FieldNValue column holds that caption; these are the same labels
            ' BindGrid uses for its column headers.
            Dim scnt As Integer
            ' A caption that the newest change does not carry maps to no column: NULL matches no change.
            Dim xf As String = "NULL"
            Dim cm As SqlCommand
            scnt = 1
            cn.Open()
            cm = New SqlCommand("select  * from sqlchanges where requestsid = (select max(requestsid) from sqlchanges)")
            cm.Connection = cn
            Dim dr As SqlDataReader
            dr = cm.ExecuteReader
            dr.Read()
            ' scnt stops at 9, so Field1 to Field8 are covered. HasRows ends the loop at once when
            ' sqlchanges is empty, leaving xf as NULL.
            Do While scnt <> 9 And dr.HasRows
                If Not IsDBNull(dr("Field" & scnt & "Label")) Then
                    If dr("Field" & scnt & "Label") = ComboBox9.Text Then
                        xf = "Field" & scnt & "Value"
                        Exit Do
                    End If
                End If
                scnt = scnt + 1
            Loop
            cn.Close()
            ' ComboBox9_SelectedIndexChanged enables TextBox17 when the caption has no listed
            ' values and enables ComboBox17 when it does, so the enabled control is the one
            ' holding the term.
            If TextBox17.Enabled Then
                BindGrid("where " & xf & " = '" & Replace(TextBox17.Text, "'", "''") & "' and " & s1)
            Else
                BindGrid("where " & xf & " = '" & Replace(ComboBox17.Text, "'", "''") & "' and " & s1)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs Search with whatever criterion, term and approval checkbox are currently set.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Search()
    End Sub

    ''' <summary>
    ''' Switches the search-term input. "(All Items)" needs no term, so TextBox17 is greyed and
    ''' disabled. Otherwise the user list (for Submitted By) or the caption's stored values decide
    ''' between a dropdown and free text.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
        Me.TextBox17.Enabled = True
        Me.TextBox17.BackColor = Color.White
        Me.TextBox17.Text = ""
        If Me.ComboBox9.Text = "(All Items)" Then
            Me.ComboBox17.Visible = False
            Me.ComboBox17.Enabled = False
            Me.TextBox17.Visible = True
            Me.TextBox17.Enabled = False
            Me.TextBox17.BackColor = Color.LightGray

        Else
            cn.Open()
            Dim cm As New SqlCommand()
            cm.Connection = cn
            If Me.ComboBox9.Text = "Submitted By" Then
                cm.CommandText = "select userid as 'fvalue' from users order by userid"
            Else
                ' Criteria such as Change ID or Submit Date normally have no inputfields row. This
                ' query then returns nothing and the free-text box is shown.
                cm.CommandText = "select fvalue from inputfieldvalues where inputfieldid = (select id from inputfields where fcaption = @fcaption)"
                cm.Parameters.AddWithValue("@fcaption", Me.ComboBox9.Text)
            End If
            Dim dr As SqlDataReader
            dr = cm.ExecuteReader()
            If dr.HasRows Then
                Me.ComboBox17.Visible = True
                Me.ComboBox17.Enabled = True
                Me.TextBox17.Visible = False
                Me.TextBox17.Enabled = False
                ' The items are cleared before loading, so values from a previously chosen
                ' criterion do not accumulate.
                Me.ComboBox17.Items.Clear()
                Me.ComboBox17.Text = ""
                While dr.Read()
                    Me.ComboBox17.Items.Add(dr("fvalue"))
                End While
            Else
                Me.ComboBox17.Visible = False
                Me.ComboBox17.Enabled = False
                Me.TextBox17.Visible = True
                Me.TextBox17.Enabled = True
            End If
            cn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Marks the change held in ri as approved by the current user. An unset Userid is stored as an
    ''' empty string.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        cn.Open()
        Dim c As New SqlCommand("update sqlchanges set approved = 1,approvedby = @approvedby where requestsid = @requestsid", cn)
        c.Parameters.AddWithValue("@approvedby", If(Userid, ""))
        c.Parameters.AddWithValue("@requestsid", ri)
        c.ExecuteNonQuery()
        cn.Close()
        GroupBox1.ForeColor = Color.DarkGreen
        ' InStrRev gives the 1-based start of the last " - ", so Substring(0, pos + 2) keeps the
        ' title through that separator and replaces only the tail. "ChangeID 5 - Submitted by:
        ' user1 - Unapproved" becomes "ChangeID 5 - Submitted by: user1 - Approved by " plus
        ' Userid.
        GroupBox1.Text = GroupBox1.Text.Substring(0, InStrRev(GroupBox1.Text, " - ") + 2) & "Approved by " & Userid
        ' Search reruns so the grid reflects the new state. The change drops out of a list
        ' filtered to the opposite state by CheckBox1.
        Me.Search()

    End Sub

    ''' <summary>
    ''' Clears both the approval flag and the approver for ri. The shorter title omits the submitter
    ''' until the change is double-clicked again.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        cn.Open()
        Dim c As New SqlCommand("update sqlchanges set approved = 0, approvedby = '' where requestsid = @requestsid", cn)
        c.Parameters.AddWithValue("@requestsid", ri)
        c.ExecuteNonQuery()
        cn.Close()
        GroupBox1.ForeColor = Color.DarkRed
        GroupBox1.Text = "ChangeID " & ri & " - Unapproved"
        Me.Search()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The delete runs only after a Yes. ri still holds the deleted id afterwards, but the
        ' title no longer shows it.
        If MsgBox("Are you sure you wish to delete ChangeID " & ri & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cn.Open()
            Dim c As New SqlCommand("delete from sqlchanges where requestsid = @requestsid", cn)
            c.Parameters.AddWithValue("@requestsid", ri)
            c.ExecuteNonQuery()
            cn.Close()
            GroupBox1.ForeColor = Color.Brown
            GroupBox1.Text = "No Item Selected"
            Me.Search()
        End If
    End Sub

    ''' <summary>
    ''' Resets every control of this filter row first, so the value controls start hidden and empty.
    ''' The loaded values then go into both ComboBox12 and ComboBox13.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged
        Me.ComboBox12.Items.Clear()
        Me.ComboBox13.Items.Clear()
        Me.ComboBox12.Text = ""
        Me.ComboBox13.Text = ""
        Me.TextBox18.Text = ""
        Me.TextBox19.Text = ""
        Me.ComboBox12.Enabled = False
        Me.ComboBox12.Visible = False
        Me.ComboBox13.Enabled = False
        Me.ComboBox13.Visible = False
        Me.TextBox18.Visible = False
        Me.TextBox18.Enabled = False
        Me.TextBox19.Visible = False
        Me.TextBox19.Enabled = False
        Me.ComboBox11.Text = ""
        Me.Label28.Visible = False
        Me.CheckBox10.Visible = False
        Me.CheckBox13.Visible = False
        cn.Open()
        Dim cm As New SqlCommand()
        cm.Connection = cn
        If Me.ComboBox10.Text = "Submitted By" Then
            cm.CommandText = "select userid as 'fvalue' from users order by userid"
        Else
            cm.CommandText = "select fvalue from inputfieldvalues where inputfieldid = (select id from inputfields where fcaption = @fcaption)"
            cm.Parameters.AddWithValue("@fcaption", Me.ComboBox10.Text)
        End If
        Dim dr As SqlDataReader
        dr = cm.ExecuteReader()
        ' hasVals is set False only when nothing came back. Any row read in the loop below sets it
        ' True.
        If Not dr.HasRows Then
            hasVals = False
        End If
        While dr.Read()
            hasVals = True
            Me.ComboBox12.Items.Add(dr("FValue"))
            Me.ComboBox13.Items.Add(dr("FValue"))
        End While
        cn.Close()
    End Sub

End Class

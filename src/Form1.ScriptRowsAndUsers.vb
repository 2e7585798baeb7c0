Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves edits to the user named in ComboBox16, with the same type and empty-password rule used
    ''' when adding a user. The rights checkboxes here differ from the add form: CheckBox9 is
    ''' submit, CheckBox6 admin, CheckBox7 script and CheckBox8 approve, matching how
    ''' ComboBox16_SelectedIndexChanged fills them.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim cmd As SqlCommand
        cn.Open()
        cmd = New SqlCommand("update users set type=@t,submit=@s,admin=@a,script=@sc,approve=@ap,password=@p where userid = @u", cn)
        If ComboBox15.Text = "Windows Integrated" Then
            cmd.Parameters.Add("@t", "Integrated")
        Else
            cmd.Parameters.Add("@t", "RAAS")
        End If
        cmd.Parameters.Add("@s", CheckBox9.Checked)
        cmd.Parameters.Add("@a", CheckBox6.Checked)
        cmd.Parameters.Add("@sc", CheckBox7.Checked)
        cmd.Parameters.Add("@ap", CheckBox8.Checked)
        If ComboBox15.Text = "Windows Integrated" Then
            cmd.Parameters.Add("@p", "")
        Else
            cmd.Parameters.Add("@p", TextBox22.Text)
        End If
        ' Parameters bind by name, so adding @u last has no effect on the SQL.
        cmd.Parameters.AddWithValue("@u", ComboBox16.Text)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()

        MsgBox("User was updatd successfully.", MsgBoxStyle.Information, "User Updated")
    End Sub

    ''' <summary>
    ''' CheckBox10 and CheckBox13 form the pair that opens the second criteria row. Checking either
    ''' one unchecks the other and shows the row's field and operator combos. It also moves
    ''' RichTextBox1 down 30 pixels and shrinks it by 30. Each later row repeats the step, so
    ''' Top/Height go 96/360, 126/330, 156/300 and 186/270, with Button9 kept 32 pixels above the
    ''' box.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked = True Then
            RichTextBox1.Top = 126
            ' Unchecking CheckBox13 fires its handler while CheckBox10 is already checked, so that
            ' handler's collapse branch does not run.
            CheckBox13.Checked = False
            RichTextBox1.Height = 330
            Button9.Top = 94
            ComboBox20.Visible = True
            ComboBox21.Visible = True
            Label36.Visible = True
        End If
        ' The row closes only when both checkboxes of the pair are unchecked. Its controls are
        ' hidden, its field and operator cleared, and the later rows' checkboxes unchecked, which
        ' fires their own handlers.
        If CheckBox10.Checked = False And CheckBox13.Checked = False Then
            RichTextBox1.Top = 96
            RichTextBox1.Height = 360
            Button9.Top = 64
            CheckBox14.Visible = False
            CheckBox11.Visible = False
            ComboBox18.Visible = False
            ComboBox20.Visible = False
            ComboBox21.Visible = False
            ComboBox23.Visible = False
            TextBox23.Visible = False
            TextBox24.Visible = False
            Label36.Visible = False
            Label37.Visible = False
            ComboBox21.Text = ""
            ComboBox20.Text = ""
            CheckBox11.Checked = False
            CheckBox12.Checked = False
            CheckBox14.Checked = False
            CheckBox15.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Picking the second row's field clears every value input of that row. It then reloads
    ''' ComboBox18 and ComboBox23 with the choices for that field: user IDs for "Submitted By",
    ''' otherwise the values stored for the input field whose caption matches. hasVals2 records
    ''' whether any choice exists. ComboBox20_SelectedIndexChanged reads hasVals2, so the field has
    ''' to be chosen before the operator.
    ''' </summary>
    Private Sub ComboBox21_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox21.SelectedIndexChanged
        Dim cmd As SqlCommand
        ComboBox18.Items.Clear()
        ComboBox23.Items.Clear()
        ComboBox18.Text = ""
        ComboBox23.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        ComboBox18.Enabled = False
        ComboBox18.Visible = False
        ComboBox23.Enabled = False
        ComboBox23.Visible = False
        TextBox23.Visible = False
        TextBox23.Enabled = False
        TextBox24.Visible = False
        TextBox24.Enabled = False
        ' The operator is cleared so it must be picked again, which reruns the operator handler
        ' with the new hasVals2.
        ComboBox20.Text = ""
        Label37.Visible = False
        CheckBox11.Visible = False

        cn.Open()
        cmd = New SqlCommand
        cmd.Connection = cn
        If ComboBox21.Text = "Submitted By" Then
            ' Aliasing userid as fvalue lets both queries feed the same read loop below.
            cmd.CommandText = "select userid as 'fvalue' from users order by userid"
        Else
            cmd.CommandText = "select fvalue from inputfieldvalues where inputfieldid = (select id from inputfields where fcaption = @caption)"
            cmd.Parameters.AddWithValue("@caption", ComboBox21.Text)
        End If
        Dim dr2 As SqlDataReader
        dr2 = cmd.ExecuteReader

        ' hasVals2 is set false on an empty result and true by the first row read, so it reflects
        ' the field just chosen.
        If dr2.HasRows = False Then
            hasVals2 = False
        End If
        While dr2.Read

            hasVals2 = True
            ' Every value goes into both combos, so either end of a range can be any listed value.
            ComboBox18.Items.Add(dr2.Item("FValue"))
            ComboBox23.Items.Add(dr2.Item("FValue"))
        End While
        cn.Close()

    End Sub

    ''' <summary>
    ''' Follows the same rules as ComboBox11_SelectedIndexChanged, but for the second row.
    ''' ComboBox23 or TextBox24 holds the single or lower value, and ComboBox18 or TextBox23 the
    ''' upper one, matching how Button9 reads them.
    ''' </summary>
    Private Sub ComboBox20_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox20.SelectedIndexChanged
        If ComboBox20.Text = "=" Then
            If hasVals2 = True Then
                TextBox23.Visible = False
                TextBox23.Enabled = False
                TextBox24.Visible = False
                TextBox24.Enabled = False
                ComboBox23.Enabled = True
                ComboBox23.Visible = True
                ComboBox18.Enabled = False
                ComboBox18.Visible = False
                Label37.Visible = False
            Else
                ComboBox23.Enabled = False
                ComboBox23.Visible = False
                ComboBox18.Enabled = False
                ComboBox18.Visible = False
                TextBox24.Visible = True
                TextBox24.Enabled = True
                TextBox23.Visible = False
                TextBox23.Enabled = False
                Label37.Visible = False
            End If
        End If
        If ComboBox20.Text = "From" Then
            If hasVals2 = True Then
                TextBox24.Visible = False
                TextBox24.Enabled = False
                TextBox23.Visible = False
                TextBox23.Enabled = False
                ComboBox18.Enabled = True
                ComboBox18.Visible = True
                ComboBox23.Enabled = True
                ComboBox23.Visible = True
                Label37.Visible = True
            Else
                ComboBox23.Enabled = False
                ComboBox23.Visible = False
                ComboBox18.Enabled = False
                ComboBox18.Visible = False
                TextBox24.Visible = True
                TextBox24.Enabled = True
                TextBox23.Visible = True
                TextBox23.Enabled = True
                Label37.Visible = True
            End If
        End If
        ' Picking an operator always shows the pair of checkboxes that opens the third row.
        CheckBox11.Visible = True
        CheckBox14.Visible = True

    End Sub

    ''' <summary>
    ''' Other half of the second-row pair, with the same steps as CheckBox10_CheckedChanged and the
    ''' roles swapped; together they keep at most one of the two checked.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked = True Then
            RichTextBox1.Top = 126
            CheckBox10.Checked = False
            RichTextBox1.Height = 330
            Button9.Top = 94
            ComboBox20.Visible = True
            ComboBox21.Visible = True
            Label36.Visible = True
        End If
        If CheckBox13.Checked = False And CheckBox10.Checked = False Then
            RichTextBox1.Top = 96
            RichTextBox1.Height = 360
            Button9.Top = 64
            CheckBox14.Visible = False
            CheckBox11.Visible = False
            ComboBox18.Visible = False
            ComboBox20.Visible = False
            ComboBox21.Visible = False
            ComboBox23.Visible = False
            TextBox23.Visible = False
            TextBox24.Visible = False
            Label36.Visible = False
            Label37.Visible = False
            ComboBox21.Text = ""
            ComboBox20.Text = ""
            CheckBox11.Checked = False
            CheckBox12.Checked = False
            CheckBox14.Checked = False
            CheckBox15.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Logs in with the typed ID and password. On a match it stores the user ID and the four
    ''' permission flags, replaces the login fields with a welcome message and hides the login
    ''' button. A failed match only shows Label46 and leaves the fields in place for another try.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        cn.Open()
        Dim cmd2 As New SqlCommand("select * from users where userid = @u and password = @p", cn)
        cmd2.Parameters.AddWithValue("@u", TextBox29.Text)
        cmd2.Parameters.AddWithValue("@p", TextBox30.Text)
        Dim dr2 As SqlDataReader
        dr2 = cmd2.ExecuteReader
        ' HasRows tests for a match before Read, so the first matching row supplies the rights.
        If dr2.HasRows Then
            dr2.Read()
            Userid = dr2.Item("UserID")
            SecSubmit = dr2.Item("Submit")
            SecAdmin = dr2.Item("Admin")
            SecScript = dr2.Item("Script")
            SecApprove = dr2.Item("Approve")
            Label42.Text = "Welcome " & Userid
            TextBox29.Visible = False
            TextBox30.Visible = False
            Label44.Visible = False
            Label45.Visible = False
            Button13.Visible = False
            Button13.Enabled = False
            Label42.Visible = True
            Label43.Visible = True
            Label46.Visible = False
            Label43.Text = "Please choose an activity at left to begin."
            ' When Lic is "NO", the submit, script and approve rights are cleared after loading,
            ' but admin keeps its stored value.
            If Lic = "NO" Then
                SecSubmit = False
                SecScript = False
                SecApprove = False
                Label43.Text = "License has expired or is invalid.  Please contact your administrator"
            End If

        Else
            Label46.Visible = True
            Label43.Visible = False
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the user named in ComboBox16 only after a Yes. No and Cancel both close the
    ''' connection and leave the user in place. The connection is opened before the prompt, so it
    ''' stays open while the message box waits.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        cn.Open()
        If MsgBox("Are you sure you wish to delete user " & ComboBox16.Text & "?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
            Dim cmd As New SqlCommand("delete from users where userid = @u", cn)
            cmd.Parameters.AddWithValue("@u", ComboBox16.Text)
            cmd.ExecuteNonQuery()
        Else
            cn.Close()
            Exit Sub
        End If
        cn.Close()
        ' Clears the edit form so it no longer shows the deleted user.
        ComboBox15.Text = ""
        ComboBox16.Text = ""
        TextBox22.Text = ""
        CheckBox6.Checked = False
        CheckBox7.Checked = False
        CheckBox8.Checked = False
        CheckBox9.Checked = False
        MsgBox("User deleted successfully.", MsgBoxStyle.Information, "User Deleted")
    End Sub

    ''' <summary>
    ''' CheckBox11 and CheckBox14 form the pair that opens the third criteria row, one layout step
    ''' below the second: RichTextBox1 moves to Top 156 with Height 300. Unchecking both returns it
    ''' to 126/330 and clears the fourth row's checkboxes.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.Checked = True Then
            RichTextBox1.Top = 156
            CheckBox14.Checked = False
            RichTextBox1.Height = 300
            Button9.Top = 124
            ComboBox24.Visible = True
            ComboBox25.Visible = True
            Label38.Visible = True
        End If
        If CheckBox11.Checked = False And CheckBox14.Checked = False Then
            RichTextBox1.Top = 126
            RichTextBox1.Height = 330
            Button9.Top = 94
            CheckBox12.Visible = False
            CheckBox15.Visible = False
            ComboBox19.Visible = False
            ComboBox24.Visible = False
            ComboBox25.Visible = False
            ComboBox22.Visible = False
            TextBox25.Visible = False
            TextBox26.Visible = False
            Label38.Visible = False
            Label39.Visible = False
            ComboBox24.Text = ""
            ComboBox25.Text = ""
            CheckBox12.Checked = False
            CheckBox15.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox12 and CheckBox15 open the fourth and last row, the lowest layout step at Top 186
    ''' and Height 270. Closing it hides only that row's controls, since no row follows.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Then
            RichTextBox1.Top = 186
            CheckBox15.Checked = False
            RichTextBox1.Height = 270
            Button9.Top = 154
            ComboBox28.Visible = True
            ComboBox29.Visible = True
            Label40.Visible = True
        End If
        If CheckBox12.Checked = False And CheckBox15.Checked = False Then
            RichTextBox1.Top = 156
            RichTextBox1.Height = 300
            Button9.Top = 124
            ComboBox27.Visible = False
            ComboBox28.Visible = False
            ComboBox29.Visible = False
            ComboBox26.Visible = False
            TextBox28.Visible = False
            TextBox27.Visible = False
            Label40.Visible = False
            Label41.Visible = False
            ComboBox29.Text = ""
            ComboBox28.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Other half of the third-row pair, with the same steps as CheckBox11_CheckedChanged and the
    ''' roles swapped.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If CheckBox14.Checked = True Then
            RichTextBox1.Top = 156
            CheckBox11.Checked = False
            RichTextBox1.Height = 300
            Button9.Top = 124
            ComboBox24.Visible = True
            ComboBox25.Visible = True
            Label38.Visible = True
        End If
        If CheckBox14.Checked = False And CheckBox11.Checked = False Then
            RichTextBox1.Top = 126
            RichTextBox1.Height = 330
            Button9.Top = 94
            CheckBox12.Visible = False
            CheckBox15.Visible = False
            ComboBox19.Visible = False
            ComboBox24.Visible = False
            ComboBox25.Visible = False
            ComboBox22.Visible = False
            TextBox25.Visible = False
            TextBox26.Visible = False
            Label38.Visible = False
            Label39.Visible = False
            ComboBox24.Text = ""
            ComboBox25.Text = ""
            CheckBox12.Checked = False
            CheckBox15.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Third-row version of ComboBox21_SelectedIndexChanged: it reloads ComboBox19 and ComboBox22
    ''' and sets hasVals3. It also hides the fourth-row checkboxes until a new operator is chosen.
    ''' </summary>
    Private Sub ComboBox25_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox25.SelectedIndexChanged
        Dim cmd As SqlCommand
        ComboBox19.Items.Clear()
        ComboBox22.Items.Clear()
        ComboBox19.Text = ""
        ComboBox22.Text = ""
        TextBox26.Text = ""
        TextBox25.Text = ""
        ComboBox19.Enabled = False
        ComboBox19.Visible = False
        ComboBox22.Enabled = False
        ComboBox22.Visible = False
        TextBox26.Visible = False
        TextBox26.Enabled = False
        TextBox25.Visible = False
        TextBox25.Enabled = False
        ComboBox24.Text = ""
        Label39.Visible = False
        CheckBox12.Visible = False
        CheckBox15.Visible = False
        cn.Open()
        cmd = New SqlCommand
        cmd.Connection = cn
        If ComboBox25.Text = "Submitted By" Then
            cmd.CommandText = "select userid as 'fvalue' from users order by userid"
        Else
            cmd.CommandText = "select fvalue from inputfieldvalues where inputfieldid = (select id from inputfields where fcaption = @caption)"
            cmd.Parameters.AddWithValue("@caption", ComboBox25.Text)
        End If
        Dim dr2 As SqlDataReader
        dr2 = cmd.ExecuteReader

        If dr2.HasRows = False Then
            ' As with hasVals2, an empty result sets the flag false and any row read sets it true.
            hasVals3 = False
        End If
        While dr2.Read

            hasVals3 = True
            ComboBox19.Items.Add(dr2.Item("FValue"))
            ComboBox22.Items.Add(dr2.Item("FValue"))
        End While
        cn.Close()
    End Sub

    ''' <summary>
    ''' Third-row operator handler. ComboBox19 or TextBox26 carries the single or lower value, and
    ''' ComboBox22 or TextBox25 the upper one, as Button9 reads them.
    ''' </summary>
    Private Sub ComboBox24_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox24.SelectedIndexChanged
        If ComboBox24.Text = "=" Then
            If hasVals3 = True Then
                TextBox26.Visible = False
                TextBox26.Enabled = False
                TextBox25.Visible = False
                TextBox25.Enabled = False
                ComboBox19.Enabled = True
                ComboBox19.Visible = True
                ComboBox22.Enabled = False
                ComboBox22.Visible = False
                Label39.Visible = False
            Else
                ComboBox19.Enabled = False
                ComboBox19.Visible = False
                ComboBox22.Enabled = False
                ComboBox22.Visible = False
                TextBox26.Visible = True
                TextBox26.Enabled = True
                TextBox25.Visible = False
                TextBox25.Enabled = False
                Label39.Visible = False
            End If
        End If
        If ComboBox24.Text = "From" Then
            If hasVals3 = True Then
                TextBox26.Visible = False
                TextBox26.Enabled = False
                TextBox25.Visible = False
                TextBox25.Enabled = False
                ComboBox19.Enabled = True
                ComboBox19.Visible = True
                ComboBox22.Enabled = True
                ComboBox22.Visible = True
                Label39.Visible = True
            Else
                ComboBox22.Enabled = False
                ComboBox22.Visible = False
                ComboBox19.Enabled = False
                ComboBox19.Visible = False
                TextBox25.Visible = True
                TextBox25.Enabled = True
                TextBox26.Visible = True
                TextBox26.Enabled = True
                Label39.Visible = True
            End If
        End If
        ' Picking an operator shows the checkboxes that open the fourth row.
        CheckBox12.Visible = True
        CheckBox15.Visible = True

    End Sub

    ''' <summary>
    ''' Other half of the fourth-row pair, with the same steps as CheckBox12_CheckedChanged and the
    ''' roles swapped.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If CheckBox15.Checked = True Then
            RichTextBox1.Top = 186
            CheckBox12.Checked = False
            RichTextBox1.Height = 270
            Button9.Top = 154
            ComboBox28.Visible = True
            ComboBox29.Visible = True
            Label40.Visible = True
        End If
        If CheckBox15.Checked = False And CheckBox12.Checked = False Then
            RichTextBox1.Top = 156
            RichTextBox1.Height = 300
            Button9.Top = 124
            ComboBox27.Visible = False
            ComboBox28.Visible = False
            ComboBox29.Visible = False
            ComboBox26.Visible = False
            TextBox28.Visible = False
            TextBox27.Visible = False
            Label40.Visible = False
            Label41.Visible = False
            ComboBox29.Text = ""
            ComboBox28.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fourth-row field handler: it loads ComboBox26 and ComboBox27 and sets hasVals4. No row
    ''' follows, so there are no checkboxes to hide.
    ''' </summary>
    Private Sub ComboBox29_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox29.SelectedIndexChanged
        Dim cmd As SqlCommand
        ComboBox27.Items.Clear()
        ComboBox26.Items.Clear()
        ComboBox27.Text = ""
        ComboBox26.Text = ""
        TextBox28.Text = ""
        TextBox27.Text = ""
        ComboBox27.Enabled = False
        ComboBox27.Visible = False
        ComboBox26.Enabled = False
        ComboBox26.Visible = False
        TextBox28.Visible = False
        TextBox28.Enabled = False
        TextBox27.Visible = False
        TextBox27.Enabled = False
        ComboBox28.Text = ""
        Label41.Visible = False

        cn.Open()
        cmd = New SqlCommand
        cmd.Connection = cn
        If ComboBox29.Text = "Submitted By" Then
            cmd.CommandText = "select userid as 'fvalue' from users order by userid"
        Else
            cmd.CommandText = "select fvalue from inputfieldvalues where inputfieldid = (select id from inputfields where fcaption = @caption)"
            cmd.Parameters.AddWithValue("@caption", ComboBox29.Text)
        End If
        Dim dr2 As SqlDataReader
        dr2 = cmd.ExecuteReader

        If dr2.HasRows = False Then
            hasVals4 = False
        End If
        While dr2.Read

            hasVals4 = True
            ComboBox26.Items.Add(dr2.Item("FValue"))
            ComboBox27.Items.Add(dr2.Item("FValue"))
        End While
        cn.Close()
    End Sub

    ''' <summary>
    ''' Fourth-row operator handler. ComboBox27 or TextBox28 is the single or lower value, and
    ''' ComboBox26 or TextBox27 the upper one. Unlike the earlier rows, it shows no further
    ''' checkboxes.
    ''' </summary>
    Private Sub ComboBox28_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox28.SelectedIndexChanged
        If ComboBox28.Text = "=" Then
            If hasVals4 = True Then
                TextBox28.Visible = False
                TextBox28.Enabled = False
                TextBox27.Visible = False
                TextBox27.Enabled = False
                ComboBox27.Enabled = True
                ComboBox27.Visible = True
                ComboBox26.Enabled = False
                ComboBox26.Visible = False
                Label41.Visible = False
            Else
                ComboBox27.Enabled = False
                ComboBox27.Visible = False
                ComboBox26.Enabled = False
                ComboBox26.Visible = False
                TextBox28.Visible = True
                TextBox28.Enabled = True
                TextBox27.Visible = False
                TextBox27.Enabled = False
                Label41.Visible = False
            End If
        End If
        If ComboBox28.Text = "From" Then
            If hasVals4 = True Then
                TextBox28.Visible = False
                TextBox28.Enabled = False
                TextBox27.Visible = False
                TextBox27.Enabled = False
                ComboBox27.Enabled = True
                ComboBox27.Visible = True
                ComboBox26.Enabled = True
                ComboBox26.Visible = True
                Label41.Visible = True
            Else
                ComboBox26.Enabled = False
                ComboBox26.Visible = False
                ComboBox27.Enabled = False
                ComboBox27.Visible = False
                TextBox27.Visible = True
                TextBox27.Enabled = True
                TextBox28.Visible = True
                TextBox28.Enabled = True
                Label41.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the picture and a menu item, and open only to users with the submit right. It
    ''' sends the other three panels back and disables them so only Panel3 takes input, then calls
    ''' LoadInputControls.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click, MenuItem4.Click
        If SecSubmit = False Then
            MsgBox("You do not have access to this tab.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Panel4.SendToBack()
        Panel4.Enabled = False
        Panel7.SendToBack()
        Panel7.Enabled = False
        Panel5.SendToBack()
        Panel5.Enabled = False
        Panel3.BringToFront()
        Panel3.Enabled = True
        LoadInputControls()
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        ' The hand cursor marks the picture as clickable; this handler does not set the cursor
        ' back.
        Me.Cursor = Cursors.Hand
    End Sub

End Class

' Switches the form between its approvals, data-view and admin panels from picture-box and menu
' clicks, and turns each one away with a message box unless its security flag is set. Each panel
' is filled from the InputFields table: approvals builds labels and inputs at run time, data view
' loads filter lists, and admin fills eight fixed edit slots and the license settings. Every
' handler opens the shared connection cn and closes it before returning, so cn must be closed when
' a handler starts, because opening an open SqlConnection throws. Value lookups made while a
' reader on cn is still being read use a second connection built from cs. The other handlers swap
' the cursor on hover, show help or the about box, and close the form.
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Becomes True after the approvals panel is first shown, so the default filter and the first
    ''' Search run only on that first visit.
    ''' </summary>
    Dim ShowAppr As Boolean

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox29 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Puts back the normal cursor when the pointer leaves the picture box.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click, MenuItem5.Click
        'Approvals
        If SecApprove = False Then
            MsgBox("You do not have access to this tab.", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        ' Each view sends the other panels back and disables them, so only the panel brought to
        ' the front takes input.
        Panel3.SendToBack()
        Panel3.Enabled = False

        Panel7.SendToBack()
        Panel7.Enabled = False

        Panel4.SendToBack()
        Panel4.Enabled = False

        Panel5.BringToFront()
        Panel5.Enabled = True
        Dim Lbl As Label
        Dim inputElement As Object
        Dim c As Integer
        ' pos counts fields from 1. Fields 1 to 4 go in the left column (label x 25, input x 130),
        ' and from the fifth on they go in the right column (x 340 and 445).
        Dim pos As Integer = 1
        ' Clearing first stops repeated clicks from stacking duplicate controls. ComboBox9 is
        ' rebuilt as the fixed entries followed by one caption per field.
        GroupBox1.Controls.Clear()
        ComboBox9.Items.Clear()
        ComboBox9.Items.Add("(All Items)")
        ComboBox9.Items.Add("Change ID")
        ComboBox9.Items.Add("Submitted By")
        ComboBox9.Items.Add("Submit Date")
        ComboBox9.Items.Add("SQL Text")
        ' mypos is the y of the current row and grows by 25 per field. It resets to 25 at pos 5,
        ' so fields 1 to 4 sit at y 25, 50, 75 and 100, and field 5 starts the right column at y
        ' 25.
        Dim mypos As Integer = 25
        Dim SQLelement As RichTextBox
        Dim cmd As SqlCommand
        ' Inputs are named in FOrder sequence, so the nth field read becomes "Input" & n (Input1,
        ' Input2, ...).
        Dim curID As Integer = 1


        cmd = New SqlCommand("select * from InputFields order by FOrder", cn)
        cn.Open()
        ' dr1 keeps cn busy until the loop ends, which is why each value lookup below opens its
        ' own connection from cs.
        Dim dr1 As SqlDataReader = cmd.ExecuteReader()

        While dr1.Read()
            If pos = 5 Then mypos = 25
            Lbl = New Label


            ' Only the FType strings "TextBox" and "ComboBox" create an input control.
            If dr1("FType") = "TextBox" Then
                inputElement = New TextBox
                If dr1("HasValues") = True Then
                    Dim cn2 As New SqlConnection(cs)
                    cn2.Open()
                    Dim cmd2 As New SqlCommand("select FValue from InputFieldValues where InputFieldID = @ID", cn2)
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    While dr2.Read()
                        ' A TextBox shows one value: each row overwrites the text, so the last
                        ' FValue returned is the one that stays.
                        inputElement.text = dr2("FValue")
                    End While
                    cn2.Close()
                End If

            ElseIf dr1("FType") = "ComboBox" Then
                inputElement = New ComboBox


                If dr1("HasValues") = True Then
                    Dim cn2 As New SqlConnection(cs)
                    cn2.Open()
                    Dim cmd2 As New SqlCommand("select FValue from InputFieldValues where InputFieldID = @ID", cn2)
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    While dr2.Read()
                        ' A ComboBox gets every FValue row as a list item, in the order the server
                        ' returns them.
                        inputElement.Items.Add(dr2("FValue"))
                    End While
                    cn2.Close()
                End If
            End If

            Lbl.Size = New Size(100, 15)
            Lbl.ForeColor = Color.Black
            If pos < 5 Then
                Lbl.Location = New Point(25, mypos)
            Else
                Lbl.Location = New Point(340, mypos)
            End If

            Lbl.Text = dr1("FCaption")
            GroupBox1.Controls.Add(Lbl)
            ComboBox9.Items.Add(dr1("FCaption"))
            ' inputElement is declared As Object, so Size, Location and Name are set through late
            ' binding.
            inputElement.Size = New Size(200, 30)
            If pos < 5 Then
                inputElement.Location = New Point(130, mypos)
            Else
                inputElement.Location = New Point(445, mypos)
            End If

            inputElement.Name = "Input" & curID
            GroupBox1.Controls.Add(inputElement)

            mypos = mypos + 25
            curID = curID + 1
            pos = pos + 1
        End While
        cn.Close()

        ' After n fields pos is n + 1. With four or more fields the SQL row moves to y 125, one
        ' row below the fourth left-hand field at y 100. With fewer fields mypos is already one
        ' row below the last field, for example y 75 after two fields.
        If pos > 4 Then mypos = 125

        Lbl = New Label

        Lbl.Size = New Size(100, 15)
        Lbl.ForeColor = Color.Black
        Lbl.Location = New Point(25, mypos)
        Lbl.Text = "Requested SQL"

        GroupBox1.Controls.Add(Lbl)

        SQLelement = New RichTextBox
        SQLelement.Name = "SQLCommand"

        ' The SQL box starts at x 130 and is 160 px narrower than the panel. Its left and right
        ' anchors let it stretch as the panel is resized.
        SQLelement.Size = New Size(Panel5.Width - 160, 100)
        SQLelement.Location = New Point(130, mypos)
        SQLelement.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        SQLelement.WordWrap = False
        GroupBox1.Controls.Add(SQLelement)

        Dim Button As New Button
        Button.Name = "InputButton"
        Button.Text = "Update"
        Button.ForeColor = Color.Black


        Button.Size = New Size(55, 25)
        ' The button sits 110 px below the top of the 100 px high SQL box, 85 px from the panel's
        ' right edge, and stays anchored to the right.
        Button.Location = New Point(Panel5.Width - 85, mypos + 110)
        Button.Anchor = AnchorStyles.Right

        ' The Update button is created at run time, so its click is wired by AddHandler instead of
        ' a Handles clause.
        AddHandler Button.Click, AddressOf UpdateButton_Click
        GroupBox1.Controls.Add(Button)

        For c = 0 To GroupBox1.Controls.Count - 1
            GroupBox1.Controls(c).BringToFront()
        Next c

        ' Until an item is picked, the group is titled "No Item Selected" and TextBox17 is greyed.
        TextBox17.BackColor = Color.LightGray
        GroupBox1.Text = "No Item Selected"
        GroupBox1.ForeColor = Color.Brown

        ' On the first visit only, the filter defaults to "(All Items)", ComboBox17 is hidden in
        ' favour of a disabled TextBox17, and Search runs. Later visits rebuild the inputs but
        ' leave the filter and results alone.
        If ShowAppr = False Then
            ComboBox9.Text = "(All Items)"
            ComboBox17.Visible = False
            ComboBox17.Enabled = False
            TextBox17.Visible = True
            TextBox17.Enabled = False
            Search()
            ShowAppr = True
        End If

    End Sub

    Private Sub PictureBox2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click, MenuItem6.Click
        ' The data view is gated by SecScript, and the other two views by their own flags.
        If SecScript = False Then
            MsgBox("You do not have access to this tab.", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        'Dataview
        Panel3.SendToBack()
        Panel3.Enabled = False

        Panel7.BringToFront()
        Panel7.Enabled = True

        Panel5.SendToBack()

        Panel5.Enabled = False
        Panel4.SendToBack()
        Panel4.Enabled = False


        ' All four filter combo boxes get the same list: the fixed column labels, then the
        ' FCaption of every input field.
        ComboBox10.Items.Clear()
        ComboBox10.Items.Add("Request ID")
        ComboBox10.Items.Add("Submitted By")
        ComboBox10.Items.Add("Submit Date")
        ComboBox10.Items.Add("Request ID")
        ComboBox10.Items.Add("SQL Text")

        ComboBox21.Items.Clear()
        ComboBox21.Items.Add("Request ID")
        ComboBox21.Items.Add("Submitted By")
        ComboBox21.Items.Add("Submit Date")
        ComboBox21.Items.Add("Request ID")
        ComboBox21.Items.Add("SQL Text")

        ComboBox25.Items.Clear()
        ComboBox25.Items.Add("Request ID")
        ComboBox25.Items.Add("Submitted By")
        ComboBox25.Items.Add("Submit Date")
        ComboBox25.Items.Add("Request ID")
        ComboBox25.Items.Add("SQL Text")

        ComboBox29.Items.Clear()
        ComboBox29.Items.Add("Request ID")
        ComboBox29.Items.Add("Submitted By")
        ComboBox29.Items.Add("Submit Date")
        ComboBox29.Items.Add("Request ID")
        ComboBox29.Items.Add("SQL Text")
        cn.Open()

        ' This query has no ORDER BY, so the captions follow whatever order the server returns,
        ' unlike the other views, which sort by FOrder.
        Dim cmd As New SqlCommand("select * from inputfields", cn)

        Dim dr1 As SqlDataReader
        dr1 = cmd.ExecuteReader()
        While dr1.Read()

            ComboBox10.Items.Add(dr1("FCaption"))
            ComboBox21.Items.Add(dr1("FCaption"))
            ComboBox25.Items.Add(dr1("FCaption"))
            ComboBox29.Items.Add(dr1("FCaption"))
        End While
        cn.Close()

    End Sub

    Private Sub PictureBox3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click, MenuItem7.Click


        If SecAdmin = False Then
            MsgBox("You do not have access to this tab.", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If
        ' Opening the admin view also recolours TabControl1.
        TabControl1.BackColor = Color.PaleTurquoise
        'Admin
        Panel3.SendToBack()
        Panel3.Enabled = False
        Panel7.SendToBack()
        Panel7.Enabled = False

        Panel5.SendToBack()

        Panel5.Enabled = False
        Panel4.BringToFront()
        Panel4.Enabled = True
        ' cntr is the 1-based row number in forder order, and rows 1 to 8 map to fixed control
        ' sets. Row k fills caption TextBox(2k-1), type ComboBoxk and values TextBox(2k); for
        ' example row 3 fills TextBox5, ComboBox3 and TextBox6. Rows after the eighth are read but
        ' shown nowhere.
        Dim cntr As Integer = 1
        cn.Open()
        Dim cmd As New SqlCommand
        Dim cmd2 As New SqlCommand
        ' cmd2 and cn2 are shared by every slot. Each lookup clears the parameters before adding
        ' @ID so the parameter is never added twice, and cn2 is closed after each lookup so the
        ' next slot can open it again.
        Dim cn2 As New SqlConnection(cs)
        cmd.Connection = cn
        cmd2.Connection = cn2
        cmd.CommandText = "select * from inputfields order by forder"
        Dim dr1 As SqlDataReader = cmd.ExecuteReader()

        While dr1.Read()
            If cntr = 1 Then
                TextBox1.Text = dr1("FCaption")
                ComboBox1.Text = dr1("FType")

                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox2.Clear()
                    While dr2.Read()
                        ' Values are joined with a ";" after each one, and the Substring below
                        ' cuts off the last character. For example, A and B give "A;B;", which
                        ' becomes "A;B".
                        TextBox2.Text = TextBox2.Text & dr2("FValue") & ";"
                    End While
                    TextBox2.Text = TextBox2.Text.Substring(0, Len(TextBox2.Text) - 1)
                    cn2.Close()
                End If
            End If

            If cntr = 2 Then
                TextBox3.Text = dr1("FCaption")
                ComboBox2.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox4.Clear()
                    While dr2.Read()
                        TextBox4.Text = TextBox4.Text & dr2("FValue") & ";"
                    End While
                    TextBox4.Text = TextBox4.Text.Substring(0, Len(TextBox4.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 3 Then
                TextBox5.Text = dr1("FCaption")
                ComboBox3.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox6.Clear()
                    While dr2.Read()
                        TextBox6.Text = TextBox6.Text & dr2("FValue") & ";"
                    End While
                    TextBox6.Text = TextBox6.Text.Substring(0, Len(TextBox6.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 4 Then
                TextBox7.Text = dr1("FCaption")
                ComboBox4.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox8.Clear()
                    While dr2.Read()
                        TextBox8.Text = TextBox8.Text & dr2("FValue") & ";"
                    End While
                    TextBox8.Text = TextBox8.Text.Substring(0, Len(TextBox8.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 5 Then
                TextBox9.Text = dr1("FCaption")
                ComboBox5.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox10.Clear()
                    While dr2.Read()
                        TextBox10.Text = TextBox10.Text & dr2("FValue") & ";"
                    End While
                    TextBox10.Text = TextBox10.Text.Substring(0, Len(TextBox10.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 6 Then
                TextBox11.Text = dr1("FCaption")
                ComboBox6.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox12.Clear()
                    While dr2.Read()
                        TextBox12.Text = TextBox12.Text & dr2("FValue") & ";"
                    End While
                    TextBox12.Text = TextBox12.Text.Substring(0, Len(TextBox12.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 7 Then
                TextBox13.Text = dr1("FCaption")
                ComboBox7.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox14.Clear()
                    While dr2.Read()
                        TextBox14.Text = TextBox14.Text & dr2("FValue") & ";"
                    End While
                    TextBox14.Text = TextBox14.Text.Substring(0, Len(TextBox14.Text) - 1)
                    cn2.Close()
                End If
            End If
            If cntr = 8 Then
                TextBox15.Text = dr1("FCaption")
                ComboBox8.Text = dr1("FType")
                If dr1("HasValues") = True Then
                    cn2.Open()
                    cmd2.CommandText = "select FValue from InputFieldValues where InputFieldID = @ID"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID", dr1("ID"))
                    Dim dr2 As SqlDataReader = cmd2.ExecuteReader()
                    TextBox16.Clear()
                    While dr2.Read()
                        TextBox16.Text = TextBox16.Text & dr2("FValue") & ";"
                    End While
                    TextBox16.Text = TextBox16.Text.Substring(0, Len(TextBox16.Text) - 1)
                    cn2.Close()
                End If
            End If
            cntr = cntr + 1
        End While
        ' cn is closed and reopened to read settings on the same command object, with its text and
        ' connection changed.
        cn.Close()

        cn.Open()
        cmd.CommandText = "select LicenseKey,intmode from settings"
        cmd.Connection = cn
        dr1 = cmd.ExecuteReader()

        ' Only the first settings row is read. When there are no rows the key is blanked and
        ' CheckBox16 keeps its current state.
        If dr1.HasRows Then
            dr1.Read()
            TextBox31.Text = dr1("LicenseKey")
            CheckBox16.Checked = (dr1("intmode"))
        Else
            TextBox31.Text = ""
        End If
        cn.Close()
        ' The license is checked against the values just loaded into the two controls.
        Call CheckLicense(TextBox31.Text, CheckBox16.Checked)
    End Sub

    ''' <summary>
    ''' Saves the key and the intmode flag from the admin controls, then checks the license again
    ''' with the saved values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        cn.Open()
        ' The update has no WHERE clause, so it writes both values to every row in settings.
        Dim cmd As New SqlCommand("update settings set LicenseKey = @key, intmode = @intmode", cn)
        cmd.Parameters.AddWithValue("@key", TextBox31.Text)
        cmd.Parameters.AddWithValue("@intmode", CheckBox16.Checked)
        cmd.ExecuteNonQuery()
        cn.Close()
        Call CheckLicense(TextBox31.Text, CheckBox16.Checked)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Opens the RAAS.htm help page from the application's startup folder.
        Help.ShowHelp(Me, System.IO.Path.Combine(Application.StartupPath, "RAAS.htm"))
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Shows the product name and version from the application's assembly information.
        MsgBox(Application.ProductName & " " & Application.ProductVersion, MsgBoxStyle.Information, "About")
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Closing the main form ends the session from the menu.
        Me.Close()
    End Sub

End Class

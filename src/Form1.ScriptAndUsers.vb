Imports System.Data.SqlClient
Imports System.Math
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the value inputs for the first criteria row once an operator is picked. "=" needs one
    ''' value and "From" needs a low and a high value. hasVals decides whether those values come
    ''' from the drop-down lists ComboBox12/ComboBox13 or from the free-text boxes
    ''' TextBox18/TextBox19. Button9 later reads ComboBox12.Enabled to learn which pair holds the
    ''' values, so the Enabled flags set here matter, not just visibility.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged
        If ComboBox11.Text = "=" Then
            If hasVals = True Then
                TextBox18.Visible = False
                TextBox18.Enabled = False
                TextBox19.Visible = False
                TextBox19.Enabled = False
                ' With preset values, "=" uses only ComboBox12; ComboBox13 stays hidden because a
                ' single value has no upper bound.
                ComboBox12.Enabled = True
                ComboBox12.Visible = True
                ComboBox13.Enabled = False
                ComboBox13.Visible = False
                Label28.Visible = False
            Else
                ComboBox12.Enabled = False
                ComboBox12.Visible = False
                ComboBox13.Enabled = False
                ComboBox13.Visible = False
                TextBox18.Visible = True
                TextBox18.Enabled = True
                TextBox19.Visible = False
                TextBox19.Enabled = False
                Label28.Visible = False
            End If
        End If

        ' "From" shows both inputs of a range, and Label28 is shown only in this case.
        If ComboBox11.Text = "From" Then
            If hasVals = True Then
                TextBox18.Visible = False
                TextBox18.Enabled = False
                TextBox19.Visible = False
                TextBox19.Enabled = False
                ComboBox12.Enabled = True
                ComboBox12.Visible = True
                ComboBox13.Enabled = True
                ComboBox13.Visible = True
                Label28.Visible = True
            Else
                ComboBox12.Enabled = False
                ComboBox12.Visible = False
                ComboBox13.Enabled = False
                ComboBox13.Visible = False
                TextBox18.Visible = True
                TextBox18.Enabled = True
                TextBox19.Visible = True
                TextBox19.Enabled = True
                Label28.Visible = True
            End If
        End If
        ' These two lines run for any operator text, so picking an operator always offers the two
        ' checkboxes that open the second criteria row.
        CheckBox10.Visible = True
        CheckBox13.Visible = True
    End Sub
    ''' <summary>
    ''' Turns a criteria caption into the sqlchanges column it filters on. The four fixed captions
    ''' map to fixed columns. Any other caption is looked up among the field1label to field8label
    ''' captions of the change with the highest requestsid, and the first slot whose label equals
    ''' the caption gives FieldNValue; a caption stored in field3label yields "Field3Value". It
    ''' opens and closes the shared connection cn itself, so it cannot be called while cn is already
    ''' open.
    ''' </summary>
    Public Function GetColName(ByVal nm As String)
        If nm = "Request ID" Then
            GetColName = "requestsid"
        ElseIf nm = "Submitted By" Then
            GetColName = "submittedby"
        ElseIf nm = "Submit Date" Then
            GetColName = "submitdate"
        ElseIf nm = "SQL Text" Then
            GetColName = "SQLText"
        Else
            cn.Open()
            Dim cmd As New SqlCommand("select * from sqlchanges where requestsid = (select max(requestsid) from sqlchanges)", cn)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            Dim cnt As Integer
            ' A caption that the newest change does not carry maps to no column: NULL matches no change.
            GetColName = "NULL"
            ' With no rows in sqlchanges the loop is skipped and the result stays "NULL".
            If dr.Read() Then
                For cnt = 1 To 8
                    ' The IsDBNull test comes first so an empty label slot is skipped, and AndAlso
                    ' keeps the caption comparison from running on a DBNull.
                    If Not IsDBNull(dr("field" & cnt & "label")) AndAlso dr("field" & cnt & "label") = nm Then
                        ' Exit For keeps the lowest-numbered slot when two slots carry the same
                        ' caption.
                        GetColName = "Field" & cnt & "Value"
                        Exit For
                    End If
                Next
            End If
            cn.Close()
        End If
    End Function
    ''' <summary>
    ''' Reads the column named by nm from the change with the highest requestsid and returns its
    ''' value. Button9 passes "Field1Label" through "Field8Label" to turn FieldNValue column names
    ''' back into the captions the user picked. nm is placed into the SQL text as written, so it
    ''' must be a column name. Like GetColName, it opens and closes cn itself.
    ''' </summary>
    Public Function GetColLabel(ByVal nm As String)
        cn.Open()
        Dim cmd As New SqlCommand("select " & nm & " from sqlchanges where requestsid = (select max(requestsid) from sqlchanges)", cn)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        dr.Read()
        GetColLabel = dr(nm)
        cn.Close()
    End Function
    ''' <summary>
    ''' Builds a filter over approved changes from up to four criteria rows and writes a runnable
    ''' script of their SQLText into RichTextBox1. It then reruns the same filter for changes that
    ''' are not approved and lists their IDs in a Form2 window. Each row adds either "col = 'v'" or
    ''' "col between 'lo' and 'hi'" with single quotes doubled. Rows after the first are joined by "
    ''' and " or " or " according to that row's checkbox.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Logic As String
        Dim SelectCmd As New SqlCommand
        SelectCmd.Connection = cn
        ' All criteria sit inside one pair of parentheses so the "approved = 1" appended later
        ' applies to every row, even when rows are joined with " or ".
        SelectCmd.CommandText = "select requestsid, sqltext from sqlchanges where ("
        ' ComboBox12 is enabled only when the chosen field has preset values, so a disabled
        ' ComboBox12 means the values were typed into TextBox18 and TextBox19.
        If ComboBox12.Enabled = False Then
            If ComboBox11.Text = "=" Then
                SelectCmd.CommandText = SelectCmd.CommandText & GetColName(ComboBox10.Text) & " = '" & TextBox18.Text.Replace("'", "''") & "'"
            End If
            If ComboBox11.Text = "From" Then
                ' Example: field "Request ID" with "From", 10 and 20 appends "requestsid between
                ' '10' and '20'".
                SelectCmd.CommandText = SelectCmd.CommandText & GetColName(ComboBox10.Text) & " between '" & TextBox18.Text.Replace("'", "''") & "' and '" & TextBox19.Text.Replace("'", "''") & "'"
            End If
        Else
            If ComboBox11.Text = "=" Then
                SelectCmd.CommandText = SelectCmd.CommandText & GetColName(ComboBox10.Text) & " = '" & ComboBox12.Text.Replace("'", "''") & "'"
            End If
            If ComboBox11.Text = "From" Then
                SelectCmd.CommandText = SelectCmd.CommandText & GetColName(ComboBox10.Text) & " between '" & ComboBox12.Text.Replace("'", "''") & "' and '" & ComboBox13.Text.Replace("'", "''") & "'"
            End If
        End If

        'second entry
        If ComboBox21.Enabled = True Then
            ' The second row joins with " and " when CheckBox10 is checked and with " or "
            ' otherwise, including when neither checkbox of its pair is checked.
            If CheckBox10.Checked = True Then
                Logic = " and "
            Else
                Logic = " or "
            End If
            ' As in the first row, a disabled low-value combo means the values come from TextBox24
            ' (low) and TextBox23 (high).
            If ComboBox23.Enabled = False Then
                If ComboBox20.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox21.Text) & " = '" & TextBox24.Text.Replace("'", "''") & "'"
                End If
                If ComboBox20.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox21.Text) & " between '" & TextBox24.Text.Replace("'", "''") & "' and '" & TextBox23.Text.Replace("'", "''") & "'"
                End If
            Else
                If ComboBox20.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox21.Text) & " = '" & ComboBox23.Text.Replace("'", "''") & "'"
                End If
                If ComboBox20.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox21.Text) & " between '" & ComboBox23.Text.Replace("'", "''") & "' and '" & ComboBox18.Text.Replace("'", "''") & "'"
                End If
            End If

        End If
        'third entry
        If ComboBox25.Enabled = True Then
            ' For the third row, CheckBox11 chooses " and " over " or ".
            If CheckBox11.Checked = True Then
                Logic = " and "
            Else
                Logic = " or "
            End If
            ' ComboBox19 disabled means the third row's values were typed into TextBox26 and
            ' TextBox25.
            If ComboBox19.Enabled = False Then
                If ComboBox24.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox25.Text) & " = '" & TextBox26.Text.Replace("'", "''") & "'"
                End If
                If ComboBox24.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox25.Text) & " between '" & TextBox26.Text.Replace("'", "''") & "' and '" & TextBox25.Text.Replace("'", "''") & "'"
                End If
            Else
                If ComboBox24.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox25.Text) & " = '" & ComboBox19.Text.Replace("'", "''") & "'"
                End If
                If ComboBox24.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox25.Text) & " between '" & ComboBox19.Text.Replace("'", "''") & "' and '" & ComboBox22.Text.Replace("'", "''") & "'"
                End If
            End If
        End If
        'fourth entry
        If ComboBox29.Enabled = True Then
            ' For the fourth row, CheckBox12 chooses " and " over " or ".
            If CheckBox12.Checked = True Then
                Logic = " and "
            Else
                Logic = " or "
            End If
            ' ComboBox27 disabled means the fourth row's values were typed into TextBox28 and
            ' TextBox27.
            If ComboBox27.Enabled = False Then
                If ComboBox28.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox29.Text) & " = '" & TextBox28.Text.Replace("'", "''") & "'"
                End If
                If ComboBox28.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox29.Text) & " between '" & TextBox28.Text.Replace("'", "''") & "' and '" & TextBox27.Text.Replace("'", "''") & "'"
                End If
            Else
                If ComboBox28.Text = "=" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox29.Text) & " = '" & ComboBox27.Text.Replace("'", "''") & "'"
                End If
                If ComboBox28.Text = "From" Then
                    SelectCmd.CommandText = SelectCmd.CommandText + Logic & GetColName(ComboBox29.Text) & " between '" & ComboBox27.Text.Replace("'", "''") & "' and '" & ComboBox26.Text.Replace("'", "''") & "'"
                End If
            End If
        End If

        RichTextBox1.Text = "Generating Script.  Please Wait......."
        ' Closes the criteria parenthesis and limits the script to approved changes in ascending
        ' requestsid order.
        SelectCmd.CommandText = SelectCmd.CommandText + ") and approved = 1 order by requestsid"
        Dim tempStr As String = SelectCmd.CommandText
        ' Makes the readable criteria for the script header. The first 49 characters are the
        ' select list up to "where ", so the text starts at "(". Dropping the last 19 characters
        ' removes "order by requestsid", which leaves "(criteria) and approved = 1 " with a
        ' trailing space. Any change to the select prefix or the appended suffix must keep these
        ' offsets in step.
        tempStr = tempStr.Substring(49, Len(SelectCmd.CommandText.Substring(49)) - 19)
        ' FieldNValue names are swapped back for the caption stored in that slot of the newest
        ' change, the reverse of GetColName, so the header shows the captions the user chose. Each
        ' lookup opens cn, so these run while it is closed.
        If tempStr Like "*Field1Value*" Then tempStr = tempStr.Replace("Field1Value", GetColLabel("Field1Label"))
        If tempStr Like "*Field2Value*" Then tempStr = tempStr.Replace("Field2Value", GetColLabel("Field2Label"))
        If tempStr Like "*Field3Value*" Then tempStr = tempStr.Replace("Field3Value", GetColLabel("Field3Label"))
        If tempStr Like "*Field4Value*" Then tempStr = tempStr.Replace("Field4Value", GetColLabel("Field4Label"))
        If tempStr Like "*Field5Value*" Then tempStr = tempStr.Replace("Field5Value", GetColLabel("Field5Label"))
        If tempStr Like "*Field6Value*" Then tempStr = tempStr.Replace("Field6Value", GetColLabel("Field6Label"))
        If tempStr Like "*Field7Value*" Then tempStr = tempStr.Replace("Field7Value", GetColLabel("Field7Label"))
        If tempStr Like "*Field8Value*" Then tempStr = tempStr.Replace("Field8Value", GetColLabel("Field8Label"))

        ' Header lines start with "--" so the script remains valid SQL when run.
        Dim sqlProd As String = "-- Script Generated by RAAS WorkFlow Manager on " & Now() & vbCrLf
        sqlProd = sqlProd + "-- Script Criteria: " & tempStr & vbCrLf & vbCrLf
        Dim SelectDR As SqlDataReader
        cn.Open()
        Try
            SelectDR = SelectCmd.ExecuteReader
        Catch ex As SqlException
            cn.Close()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Each statement is followed by "Go" so every change runs as its own batch, and a Print
        ' before it names its request ID in the output.
        sqlProd = sqlProd + "Print 'RAAS Script Starting'" & vbCrLf & "Go" & vbCrLf & vbCrLf
        ' When no change matches, the script still holds the start and end messages.
        Do While SelectDR.Read()
            sqlProd = sqlProd + "Print 'ChangeID: " & SelectDR("RequestsID") & "'" & vbCrLf & "Go" & vbCrLf & vbCrLf
            sqlProd = sqlProd & SelectDR("SQLText") & vbCrLf & "Go" & vbCrLf & vbCrLf
        Loop
        sqlProd = sqlProd + "Print 'RAAS Script Complete'" & vbCrLf & "Go"

        RichTextBox1.Text = sqlProd

        ' cn must be closed here because the non-approved check below opens it again.
        cn.Close()

        'look for non approved
        Dim testDR As SqlDataReader
        Dim AlertString As String = ""
        ' Reuses the same criteria but flips the approval test, so the alert lists changes that
        ' match the filter yet were left out for lack of approval. The Replace depends on the
        ' exact spacing of the suffix appended above.
        SelectCmd.CommandText = Replace(SelectCmd.CommandText, "and approved = 1 order by", "and approved <> 1 order by")
        cn.Open()
        SelectCmd.Connection = cn
        testDR = SelectCmd.ExecuteReader
        Do While testDR.Read()
            AlertString = AlertString & testDR("RequestsID") & vbCrLf
        Loop
        cn.Close()
        ' Form2 opens only when at least one such change exists.
        If AlertString <> "" Then
            Dim f As New Form2
            f.Show()
            f.RichTextBox1.Text = AlertString
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks a license key, writes a status message to LinkLabel1 and returns "OK", "EXPIRED" or
    ''' "INVALID".
    ''' </summary>
    Function CheckLicense(ByVal Key As String, ByVal IntMode As Boolean) As String
        'A key is its expiry date, a "-" and a check value: the first eight hex digits of the MD5 of "RAAS" & the date.
        'International Mode reads the date day first.
        Dim p As Integer = InStrRev("" & Key, "-")
        ' p is the position of the last "-", so the date part may contain "-" itself. With no "-",
        ' p is 0, Max keeps the length at 0 and DateText is empty, while the check part becomes
        ' the whole key.
        Dim DateText As String = Mid("" & Key, 1, Max(p - 1, 0))
        Dim Fmt As String = "MM/dd/yyyy"
        If IntMode Then Fmt = "dd/MM/yyyy"
        Dim ExpDate As Date
        ' The hash covers the date text exactly as typed. TryParseExact with the two-digit month
        ' and day format rejects dates written without leading zeros.
        Dim Hash() As Byte = MD5.Create().ComputeHash(System.Text.Encoding.ASCII.GetBytes("RAAS" & DateText))
        ' Or evaluates both sides, so the check value is compared even when the date fails to
        ' parse; either failure gives "INVALID".
        If Not Date.TryParseExact(DateText, Fmt, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, ExpDate) _
            Or Mid("" & Key, p + 1) <> BitConverter.ToString(Hash).Replace("-", "").Substring(0, 8) Then
            LinkLabel1.Text = "The license key is invalid."
            Return "INVALID"
        ElseIf ExpDate < Today Then
            LinkLabel1.Text = "The license expired on " & DateText & "."
            Return "EXPIRED"
        End If
        LinkLabel1.Text = "The license is valid until " & DateText & "."
        Return "OK"
    End Function

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Puts the generated script on the clipboard as text.
        Clipboard.SetDataObject(RichTextBox1.Text)
    End Sub

    ''' <summary>
    ''' Adds a user from the new-user form. Windows Integrated users are stored with type
    ''' "Integrated" and an empty password; any other choice gets the other type value and the typed
    ''' password. On a database error the message is shown, the connection is closed and no success
    ''' message follows.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        cn.Open()
        Dim cmd As New SqlCommand("insert into users (userid,type,submit,admin,script,approve,password) values (@u,@t,@s,@a,@sc,@ap,@p)", cn)
        cmd.Parameters.Add("@u", TextBox20.Text)
        If ComboBox14.Text = "Windows Integrated" Then
            cmd.Parameters.Add("@t", "Integrated")
        Else
            cmd.Parameters.Add("@t", "RAAS")
        End If
        ' CheckBox2, CheckBox5, CheckBox4 and CheckBox3 map to the submit, admin, script and
        ' approve rights in that order.
        cmd.Parameters.Add("@s", CheckBox2.Checked)
        cmd.Parameters.Add("@a", CheckBox5.Checked)
        cmd.Parameters.Add("@sc", CheckBox4.Checked)
        cmd.Parameters.Add("@ap", CheckBox3.Checked)
        If ComboBox14.Text = "Windows Integrated" Then
            cmd.Parameters.Add("@p", "")
        Else
            cmd.Parameters.Add("@p", TextBox21.Text)
        End If
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()
        MsgBox("User was added successfully.", MsgBoxStyle.Information, "New User Added")
    End Sub

    ''' <summary>
    ''' Hides the password box for Windows Integrated accounts, since those are saved without a
    ''' password.
    ''' </summary>
    Private Sub ComboBox14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox14.SelectedIndexChanged
        If ComboBox14.Text = "Windows Integrated" Then
            TextBox21.Enabled = False
            TextBox21.Visible = False
            Label32.Visible = False
        Else
            TextBox21.Enabled = True
            TextBox21.Visible = True
            Label32.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Looks up a user by ID and password and, on a match, copies the four permission flags from
    ''' that row into SecSubmit, SecAdmin, SecScript and SecApprove. With no match the flags keep
    ''' whatever values they already had.
    ''' </summary>
    Public Sub CheckLogin(ByVal UserID, ByVal PW)
        cn.Open()
        Dim cmd As New SqlCommand("select * from users where userid = @u and password = @p", cn)
        ' Prefixing "" turns Nothing into an empty string, so each parameter gets a string value.
        cmd.Parameters.Add("@u", "" & UserID)
        cmd.Parameters.Add("@p", "" & PW)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            UserID = dr("UserID")
            SecSubmit = dr("Submit")
            SecAdmin = dr("Admin")
            SecScript = dr("Script")
            SecApprove = dr("Approve")
        End If
        cn.Close()
    End Sub
    ''' <summary>
    ''' Loads the selected user's row into the edit form: account type, password and the four rights
    ''' checkboxes.
    ''' </summary>
    Private Sub ComboBox16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox16.SelectedIndexChanged
        cn.Open()
        Dim cmd As New SqlCommand("select * from users where userid = @u", cn)
        cmd.Parameters.Add("@u", ComboBox16.Text)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        dr.Read()
        ' The type column holds "Integrated" for Windows accounts, and any other value is shown as
        ' a non-integrated account.
        If dr("Type") = "Integrated" Then
            ComboBox15.Text = "Windows Integrated"
        Else
            ComboBox15.Text = "RAAS User"
        End If
        If dr("Type") = "Integrated" Then
            Label33.Visible = False
            TextBox22.Visible = False
        Else
            Label33.Visible = True
            TextBox22.Visible = True
            TextBox22.Text = dr("Password")
        End If
        ' This assignment runs for both account types, so an integrated user's stored password
        ' also lands in the hidden box.
        TextBox22.Text = dr("Password")
        CheckBox9.Checked = dr("Submit")
        CheckBox8.Checked = dr("Approve")
        CheckBox7.Checked = dr("Script")
        CheckBox6.Checked = dr("Admin")
        cn.Close()

    End Sub

    ''' <summary>
    ''' Refills the user list from the database each time it drops down, so users added or deleted
    ''' since the last drop-down appear correctly.
    ''' </summary>
    Private Sub ComboBox16_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox16.DropDown
        ComboBox16.Items.Clear()
        cn.Open()
        Dim cmd As New SqlCommand("select userid from users order by userid", cn)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Do While dr.Read
            ComboBox16.Items.Add(dr("UserID"))
        Loop
        cn.Close()
    End Sub

    Private Sub ComboBox15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox15.SelectedIndexChanged
        ' Same password-box toggling as ComboBox14, but for the edit form.
        If ComboBox15.Text = "Windows Integrated" Then
            Label33.Visible = False
            TextBox22.Visible = False
        Else
            Label33.Visible = True
            TextBox22.Visible = True
        End If
    End Sub
End Class

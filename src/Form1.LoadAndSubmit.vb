Imports Microsoft.Win32
Imports System.Data.SqlClient


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cs is used to open extra connections. cn is the shared connection that each method opens and
    ''' closes around its own statements, so a caller must close cn before calling a method that
    ''' opens it, as Search does before BindGrid.
    ''' </summary>
    Private cs As String
    Private cn As SqlConnection
    ''' <summary>
    ''' Userid stays Nothing unless Form1_Load finds a matching users row; writers store it through
    ''' If(Userid, "").
    ''' </summary>
    Dim Userid As String
    ''' <summary>
    ''' The Sec flags are copied from the user's row in Form1_Load. A failed license check clears
    ''' Submit, Script and Approve, but not Admin.
    ''' </summary>
    Dim SecSubmit As Boolean
    Dim SecAdmin As Boolean
    Dim SecScript As Boolean
    Dim SecApprove As Boolean
    ''' <summary>
    ''' Lic is set to "NO" when the license check fails or settings has no row; otherwise it is left
    ''' unset.
    ''' </summary>
    Dim Lic As String

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button

    ''' <summary>
    ''' Owner-draws each tab header with khaki colours for the selected tab and dark khaki for the
    ''' others.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Me.DrawTab(sender, e, System.Drawing.Color.Khaki, System.Drawing.Color.Black, System.Drawing.Color.DarkKhaki, System.Drawing.Color.Black)
    End Sub

    ''' <summary>
    ''' Returns no value and is called only for its drawing. Both branches set the page background
    ''' to FocusedBackColor; only the header fill and text colours differ.
    ''' </summary>
    Private Function DrawTab(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal FocusedBackColor As System.Drawing.Color, ByVal FocusedForeColor As System.Drawing.Color, ByVal NonFocusedBackColor As System.Drawing.Color, ByVal NonFocusedForeColor As System.Drawing.Color)

        Dim Index As Integer = e.Index
        Dim FocusedFont As Font ' Font
        Dim Bsh As Brush ' Background Brush
        Dim Ftsh As Brush ' Font Brush
        Dim SF As New StringFormat

        If Index = TabControl1.SelectedIndex Then

            FocusedFont = New Font(e.Font, FontStyle.Regular) ' Font
            Bsh = New SolidBrush(FocusedBackColor) ' Background
            Ftsh = New SolidBrush(FocusedForeColor) ' Font
            TabControl1.TabPages(Index).BackColor = FocusedBackColor 'Page BackColor
            Dim TabText As String = TabControl1.TabPages(Index).Text
            ' The selected header is filled 4 px in from the left and 6 px narrower. The
            ' unselected header fills nearly the full bounds and one pixel taller.
            Dim rect As Rectangle = New Rectangle(e.Bounds.X + 4, e.Bounds.Y, e.Bounds.Width - 6, e.Bounds.Height) ' Draw the Background
            SF.Alignment = StringAlignment.Center
            e.Graphics.FillRectangle(Bsh, rect)

            Dim r As RectangleF = New RectangleF(e.Bounds.X + 1, e.Bounds.Y + 4, e.Bounds.Width, e.Bounds.Height - 4)
            e.Graphics.DrawString(TabText, FocusedFont, Ftsh, r, SF)
        Else
            FocusedFont = New Font(e.Font, FontStyle.Regular) ' Font
            Bsh = New SolidBrush(NonFocusedBackColor) ' Background
            Ftsh = New SolidBrush(NonFocusedForeColor) ' Font
            TabControl1.TabPages(Index).BackColor = FocusedBackColor 'Page BackColor
            Dim TabText As String = TabControl1.TabPages(Index).Text
            Dim rect As Rectangle = New Rectangle(e.Bounds.X + 1, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height + 1) ' Draw the Background
            SF.Alignment = StringAlignment.Center
            e.Graphics.FillRectangle(Bsh, rect)

            Dim r As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y + 4, e.Bounds.Width, e.Bounds.Height - 4)
            e.Graphics.DrawString(TabText, FocusedFont, Ftsh, r, SF)
        End If

        ' The font, brushes and format are created on every paint, so they are disposed here each
        ' time.
        SF.Dispose()
        FocusedFont.Dispose()
        Bsh.Dispose()
        Ftsh.Dispose()

    End Function

    ''' <summary>
    ''' Reads the DBConn value from a read-only LocalMachine registry key. On failure it shows a
    ''' message and End stops the whole application.
    ''' </summary>
    Function ReadReg()

        'This reads the connection string from the registry.
        'This could also be done by reading the XML config file.
        Dim regset As RegistryKey
        Dim regval
        regset = Registry.LocalMachine.OpenSubKey("Software\Altevio\RAAS", False)
        Try
            ' If the key is missing, OpenSubKey returns Nothing and this call throws, landing in
            ' Catch. A missing value under an existing key just returns Nothing.
            regval = regset.GetValue("DBConn")
            Return regval
        Catch

            MsgBox("Database connection information does not exist." + vbCrLf + _
                         "Please run the RAAS DBConfig utility.", MsgBoxStyle.Critical)
            End

        End Try

    End Function

    ''' <summary>
    ''' Fills DataGrid1 with the changes selected by Wh, a WHERE clause (optionally with ORDER BY)
    ''' inserted verbatim. Callers must double quotes in any user text they put into it, as Search
    ''' does.
    ''' </summary>
    Sub BindGrid(ByVal Wh As String)
        Dim MySqlDataAdapter As SqlDataAdapter
        Dim DS As DataSet
        Dim x As Integer
        Dim SqlCommand As SqlCommand
        Dim SqlDataReader As SqlDataReader
        Dim SqlStr As String
        Dim SqlStrNext As String
        SqlStr = "select requestsid as 'ChangeID',Submittedby as 'Submitted By',Submitdate as 'Date',"
        DataGrid1.DataSource = Nothing
        cn.Open()

        'here we are grabbing the labels of the 8 input fields
        'from an insert statement 
        SqlStrNext = ""
        ' The newest change's labels name the grid columns. A Field1Label of "Server" yields
        ' field1value as 'Server', with quotes in labels doubled. Null labels are skipped, so
        ' their value columns are not shown.
        SqlCommand = New SqlCommand("select  * from sqlchanges where requestsid = (select max(requestsid) from sqlchanges)", cn)
        SqlDataReader = SqlCommand.ExecuteReader
        If SqlDataReader.HasRows Then
            SqlDataReader.Read()
            For x = 1 To 8
                If Not IsDBNull(SqlDataReader.Item("Field" & x & "Label")) Then
                    SqlStrNext = SqlStrNext & " field" & x & "value as '" & Replace(SqlDataReader.Item("Field" & x & "Label"), "'", "''") & "',"
                End If
            Next
        Else
            ' When sqlchanges is empty the grid stays cleared, because DataSource was already set
            ' to Nothing above.
            cn.Close()
            Exit Sub
        End If

        cn.Close()

        'Then we build a select so it populates the datagrid with interesting values.
        'This is probably wasteful and inefficient,
        'but hopefully it's elegant enough to prevent me from getting shot from the CF crew.
        cn.Open()
        ' The Substring drops the trailing comma left by the label loop before sqltext is
        ' appended.
        MySqlDataAdapter = New SqlDataAdapter(SqlStr & SqlStrNext.Substring(0, Len(SqlStrNext) - 1) _
            & ",sqltext as 'SQL',approved as 'Approved' from sqlchanges " & Wh, cn)  ' optimally, (xxfieldxx) does not contain ,
        DS = New DataSet()
        Try
            MySqlDataAdapter.Fill(DS)
        Catch ex As SqlException
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        DataGrid1.DataSource = DS.Tables(0)
        cn.Close()
        ' The caption restates Wh readably. "where approved = 1 order by requestsid" becomes
        ' "Change Requests where approved is True ", and any FieldNValue column name is replaced
        ' by ComboBox9's caption.
        DataGrid1.CaptionText = "Change Requests " + Wh.Replace("<> 1", "is False")
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("= 1", "is True")
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("order by requestsid", "")
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field1Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field2Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field3Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field4Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field5Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field6Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field7Value", ComboBox9.Text)
        DataGrid1.CaptionText = DataGrid1.CaptionText.Replace("Field8Value", ComboBox9.Text)
    End Sub

    ''' <summary>
    ''' Writes the GroupBox1 editor back to the change whose id is at the start of the title. It
    ''' sets a label/value pair for every editor pair, plus SQLText.
    ''' </summary>
    Sub UpdateButton_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Dim y As Integer

        Dim MySqlCommand As SqlCommand

        Dim nf As Integer = 1
        Dim FieldCount As Integer
        Dim l As Integer

        Dim fields As String

        'This builds the proper number of paramaters into the update string
        FieldCount = ((GroupBox1.Controls.Count - 3) / 2)

        ' With 7 controls, FieldCount is 2 and this builds "Field1Label = @1,Field1Value =
        ' @2,Field2Label = @3,Field2Value = @4,". SQLText is appended after the loop.
        For l = 1 To FieldCount

            fields = fields & "Field" & l & "Label = @" & nf & ","
            nf = nf + 1
            fields = fields & "Field" & l & "Value = @" & nf & ","
            nf = nf + 1

        Next

        fields = fields & "SQLText = @st"

        Dim MyStr As String

        'The change request ID is grabbed from the groupbox label
        MyStr = GroupBox1.Text.Substring(9, InStr(GroupBox1.Text, " -") - 9)

        ' The id is the title text from index 9, just after "ChangeID ", up to the first " -", as
        ' DataGrid1_DoubleClick formats it.
        MySqlCommand = New SqlCommand("update sqlchanges set " & fields & " where requestsid = @rid")

        'We build the sqlcommand object with the parameters
        y = 1
        ' Parameters are bound from the last control downward. @1 is control count-1 (a label) and
        ' @2 is count-2 (its value), matching the pair layout DataGrid1_DoubleClick fills.
        For l = GroupBox1.Controls.Count - 1 To 3 Step -1
            MySqlCommand.Parameters.Add("@" & y, GroupBox1.Controls.Item(l).Text)
            y = y + 1
        Next

        MySqlCommand.Parameters.Add("@st", GroupBox1.Controls.Item(1).Text)
        MySqlCommand.Parameters.Add("@rid", MyStr)

        cn.Open()
        MySqlCommand.Connection = cn
        Try
            MySqlCommand.ExecuteNonQuery()
        Catch ex As SqlException
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()

        ' Search refreshes the grid before the success message is shown.
        Search()

        MsgBox("Update of ChangeID " & MyStr & " was succesful.", MsgBoxStyle.Information, "ChangeID Updated")

    End Sub

    ''' <summary>
    ''' Opening cn first confirms the database is reachable; End exits the application on failure.
    ''' The license check and user lookup then use cn in turn.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim mycmd As SqlCommand
        Dim datareader As SqlDataReader

        Try
            cn.Open()
        Catch

            MsgBox("Unable to connect to the RAAS database." + vbCrLf + _
                         "Please notify your administrator.", MsgBoxStyle.Critical)
            End
        End Try




        Dim qcmd As New SqlCommand("select licensekey,intmode from settings", cn)
        Dim qdr As SqlDataReader
        Try
            qdr = qcmd.ExecuteReader
        Catch

            MsgBox("There is a problem with the RAAS database." + vbCrLf + _
                   "Please notify your administrator.", MsgBoxStyle.Critical)
            End
        End Try
        If qdr.HasRows Then
            qdr.Read()
            ' Any result from CheckLicense other than "OK" marks the license as invalid.
            If CheckLicense(qdr("LicenseKey"), qdr("intmode")) <> "OK" Then
                Lic = "NO"
            End If
        Else
            Lic = "NO"

        End If

        cn.Close()

        cn.Open()

        'Here we determine if the logged in user is registered in the RAAS DB.  
        'If so, we set various security rights for the logged in user.

        mycmd = New SqlCommand("select * from users where userid = @userid and type = 'integrated'", cn)
        ' The user is matched by the Windows login name with type 'integrated'. No row means the
        ' login prompt branch below is taken.
        mycmd.Parameters.Add("@userid", Environment.UserName)
        datareader = mycmd.ExecuteReader

        If datareader.HasRows Then
            datareader.Read()

            Userid = datareader.Item("userid")
            SecSubmit = datareader("Submit")
            SecAdmin = datareader("Admin")
            SecScript = datareader("Script")
            SecApprove = datareader("Approve")

            ' Panel8 is shown in both branches. A known user gets the welcome text with the login
            ' inputs hidden; an unknown user gets the login prompt.
            Panel8.BringToFront()
            Panel8.Enabled = True
            Panel8.Visible = True
            Label42.Text = "Welcome " & Userid
            TextBox29.Visible = False
            TextBox30.Visible = False
            Label44.Visible = False
            Label45.Visible = False
            Button13.Visible = False
            Button13.Enabled = False

            ' An invalid license keeps the user signed in and keeps Admin, but removes the Submit,
            ' Script and Approve rights.
            If Lic = "NO" Then
                SecSubmit = False
                SecScript = False
                SecApprove = False
                Label43.Text = "License has expired or is invalid.  Please contact your administrator"
            End If
        Else

            Panel8.BringToFront()
            Panel8.Enabled = True
            Panel8.Visible = True
            Label43.Text = "Please Login."
            Label42.Visible = False

        End If

        cn.Close()

        ' A fixed layout is applied at the end of every load, whichever branch ran.
        RichTextBox1.Top = 96
        RichTextBox1.Height = 360
        Button9.Top = 64

    End Sub

    ''' <summary>
    ''' Rebuilds Panel3 from inputfields in forder order: each row adds a label and then an input,
    ''' followed by the SQL label, the SQL box and the Submit button. InputButton_Click relies on
    ''' this exact control order.
    ''' </summary>
    Sub LoadInputControls()

        Panel3.Controls.Clear()

        Dim Lbl As Label
        Dim inputElement As Object
        Dim Column As Integer = 25
        Dim ef As Integer = 1

        Dim mySqlCommand As SqlCommand
        Dim myDataReader As SqlDataReader

        mySqlCommand = New SqlCommand("select * from InputFields order by FOrder", cn)

        cn.Open()
        myDataReader = mySqlCommand.ExecuteReader

        While myDataReader.Read

            'After four fields, move to 2nd column
            If ef = 5 Then
                ' The fifth field starts the second column back at the top row.
                Column = 25
            End If

            Lbl = New Label

            If myDataReader.Item("FType") = "TextBox" Then
                'Create Textbox if element type is a textbox
                inputElement = New TextBox

                If myDataReader.Item("HasValues") = True Then
                    Dim DataCon As SqlConnection
                    Dim MyCommand As SqlCommand
                    Dim MyDataReader2 As SqlDataReader

                    ' A second connection from cs is used because cn is still busy with
                    ' myDataReader.
                    DataCon = New SqlConnection(cs)
                    DataCon.Open()
                    MyCommand = New SqlCommand("select FValue from InputFieldValues where InputFieldID = @id", DataCon)
                    MyCommand.Parameters.Add("@id", myDataReader.Item("ID"))
                    MyDataReader2 = MyCommand.ExecuteReader()
                    While MyDataReader2.Read
                        ' Each value overwrites Text, so the text box ends up showing the last
                        ' value returned.
                        inputElement.text = MyDataReader2.Item("FValue")
                    End While
                    DataCon.Close()
                End If

            ElseIf myDataReader.Item("FType") = "ComboBox" Then
                'Create ComboBoxes if element type is a combobox
                inputElement = New ComboBox

                If myDataReader.Item("HasValues") = True Then
                    Dim DataCon1 As SqlConnection
                    Dim MyCommand1 As SqlCommand
                    Dim MyDataReader3 As SqlDataReader
                    DataCon1 = New SqlConnection(cs)
                    DataCon1.Open()
                    MyCommand1 = New SqlCommand("select FValue from InputFieldValues where InputFieldID = @id", DataCon1)
                    MyCommand1.Parameters.Add("@id", myDataReader.Item("ID"))
                    MyDataReader3 = MyCommand1.ExecuteReader()
                    While MyDataReader3.Read
                        inputElement.Items.Add(MyDataReader3.Item("FValue"))
                    End While
                    DataCon1.Close()
                End If
            End If

            'Add Label
            Lbl.Size = New Size(100, 15)
            'Change which column elements go in
            If ef < 5 Then
                Lbl.Location = New Point(10, Column)
            Else
                Lbl.Location = New Point(340, Column)
            End If
            Lbl.Text = myDataReader.Item("FCaption")
            Panel3.Controls.Add(Lbl)

            'Element with the same properties is 
            'created and added after its labels
            inputElement.Size = New Size(200, 30)
            'Change which column elements go in
            If ef < 5 Then
                inputElement.Location = New Point(130, Column)
            Else
                inputElement.Location = New Point(445, Column)
            End If
            ' Inputs are named Input1, Input2 and so on, in forder order.
            inputElement.Name = "Input" & ef
            Panel3.Controls.Add(inputElement)

            'Increment variables
            Column = Column + 25
            ef = ef + 1

        End While
        cn.Close()

        'Adjust location for SQL elements
        If ef > 4 Then
            ' With more than four fields the second column has reset Column, so the SQL controls
            ' go to 125, below the first column's four rows (25 + 4 × 25). With two fields Column
            ' stays at 75.
            Column = 125
        End If

        'Create and add SQL label
        Lbl = New Label
        Lbl.Size = New Size(100, 15)
        Lbl.Location = New Point(10, Column)
        Lbl.Text = "Requested SQL"
        Panel3.Controls.Add(Lbl)

        'Create and add SQL element
        Dim SQLelement As New RichTextBox
        SQLelement.Name = "SQLCommand"
        SQLelement.Anchor = (AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right)
        SQLelement.Size = New Size(Panel3.Width - 150, 250)
        SQLelement.Location = New Point(130, Column)
        SQLelement.ScrollBars = RichTextBoxScrollBars.Both
        SQLelement.WordWrap = False
        Panel3.Controls.Add(SQLelement)

        Dim Button As New Button
        Button.Name = "InputButton"
        Button.Text = "Submit"
        Button.Anchor = (AnchorStyles.Top + AnchorStyles.Right)
        Button.Size = New Size(55, 25)
        ' The button sits 260 px below the SQL box's top, just under its 250 px height, and stays
        ' right-anchored with it.
        Button.Location = New Point(Panel3.Width - 75, Column + 260)
        AddHandler Button.Click, AddressOf Me.InputButton_Click
        Panel3.Controls.Add(Button)

    End Sub

    ''' <summary>
    ''' Inserts a new change from Panel3's controls and reports the new ChangeID.
    ''' </summary>
    Sub InputButton_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Dim l As Integer
        Dim InsertFields As String = ""
        Dim MyIdentity As Integer
        Dim InsertParams As String = ""
        Dim mycmd As New SqlCommand


        'This builds the proper fields into the insert string
        For l = 1 To ((Panel3.Controls.Count - 3) / 2)
            ' With two fields Panel3 has 7 controls, giving
            ' "Field1Label,Field1Value,Field2Label,Field2Value," and parameters @0 to @3.
            InsertFields = InsertFields & "Field" & l & "Label,Field" & l & "Value,"
        Next
        'This builds the proper number of paramaters into the insert string
        For l = 0 To Panel3.Controls.Count - 4
            InsertParams = InsertParams & "@" & l & ","
        Next

        ' if no fields are available, limit to the sql field only

        If InsertFields = "" Then

            ' With no fields defined, one blank label/value pair is stored next to the SQL.
            mycmd.CommandText = "insert into sqlchanges (Field1Label,Field1Value,SQLText,SubmittedBy) values (' ',' ',@SQLText,@SubmittedBy);select @@identity"

        Else
            InsertFields = InsertFields.Substring(0, Len(InsertFields) - 1)
            InsertParams = InsertParams.Substring(0, Len(InsertParams) - 1)

            mycmd.CommandText = "insert into sqlchanges (" & InsertFields & ",SQLText,SubmittedBy)" & _
                                   " values (" & InsertParams & ",@SQLText,@SubmittedBy);select @@identity"

            ' Parameter @l takes control l's text, so even indexes carry labels into FieldNLabel
            ' and odd indexes carry inputs into FieldNValue.
            For l = 0 To Panel3.Controls.Count - 3
                mycmd.Parameters.Add("@" & l, Panel3.Controls.Item(l).Text)
            Next

        End If
        ' Controls(Count - 2) is the RichTextBox, because the Submit button is always added last.
        mycmd.Parameters.Add("@SQLText", Panel3.Controls.Item(Panel3.Controls.Count - 2).Text)
        mycmd.Parameters.Add("@SubmittedBy", If(Userid, ""))

        'Open connection - insert values - execute command - close connection
        cn.Open()
        mycmd.Connection = cn
        Try
            ' ExecuteScalar returns the result of select @@identity, the identity value just
            ' generated, converted to Integer.
            MyIdentity = mycmd.ExecuteScalar
        Catch ex As SqlException
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()

        MsgBox("Your request was submitted successfully." & vbCrLf & vbCrLf & _
                     "Your ChangeID is: " & MyIdentity, MsgBoxStyle.OkOnly)

        ' Only the inputs and the SQL box are emptied; the labels and the button keep their text.
        For l = 0 To Panel3.Controls.Count - 1
            If TypeOf Panel3.Controls.Item(l) Is ComboBox Or _
                            TypeOf Panel3.Controls.Item(l) Is TextBox Or _
                            TypeOf Panel3.Controls.Item(l) Is RichTextBox Then
                Panel3.Controls.Item(l).Text = ""
            End If
        Next

    End Sub

End Class

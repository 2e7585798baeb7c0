Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Test helpers: the database through the program's own setting and SqlClient, Form1 as Main
' starts it, its private state, and a closer that answers and records the message boxes.
Module Harness

    Public ReadOnly Shown As New List(Of String)
    Public Answer As String = "Yes"
    Private WithEvents Closer As Timer

    Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As DataTable
        Dim cs As String = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Altevio\RAAS").GetValue("DBConn")
        Using cn As New SqlConnection(cs)
            Dim cmd As New SqlCommand(text, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@" & i, values(i))
            Next
            Dim t As New DataTable
            Call New SqlDataAdapter(cmd).Fill(t)
            Return t
        End Using
    End Function

    ' The seeded database: the administrator, a settings row with no key, nothing else.
    Sub Reset()
        Sql("delete from sqlchanges; delete from inputfields; delete from inputfieldvalues; delete from users where userid <> 'admin'; update settings set licensekey = '', intmode = 0")
    End Sub

    ' Form1 as Main starts it: constructed, then shown, so Form1_Load runs.
    Function Start() As RAAS.Form1
        Shown.Clear()
        Answer = "Yes"
        If Closer IsNot Nothing Then Closer.Dispose()
        Closer = New Timer With {.Interval = 50}
        Closer.Start()
        Dim f As New RAAS.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType.Name = "MessageBoxForm" And f.Visible Then
                Shown.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Dim buttons = f.Controls.OfType(Of Button)()
                Dim b As Button = buttons.FirstOrDefault(Function(x) x.Text = Answer)
                If b Is Nothing Then b = buttons.First()
                b.PerformClick()
                Exit Sub
            End If
        Next
    End Sub

    Function GetField(ByVal f As RAAS.Form1, ByVal name As String) As Object
        Return GetType(RAAS.Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ' Gives the user rights directly, as a login would: Userid, SecSubmit, SecApprove, SecScript, SecAdmin.
    Sub Grant(ByVal f As RAAS.Form1, ByVal user As String, ByVal ParamArray rights() As String)
        GetType(RAAS.Form1).GetField("Userid", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, user)
        For Each r As String In rights
            GetType(RAAS.Form1).GetField(r, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, True)
        Next
    End Sub

    ' A protected On... event raiser, as the user's gesture would call it (DoubleClick, DropDown).
    Sub Raise(ByVal c As Control, ByVal name As String)
        c.GetType.GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' Double-clicks the Approvals grid's row of a ChangeID, as the user opens a change.
    Sub OpenChange(ByVal f As RAAS.Form1, ByVal id As Integer)
        Dim t As DataTable = f.DataGrid1.DataSource
        f.DataGrid1.CurrentRowIndex = t.Rows.IndexOf(t.Select("ChangeID = " & id)(0))
        Raise(f.DataGrid1, "DoubleClick")
    End Sub

    ' The ChangeIDs that the Approvals grid shows.
    Function GridIDs(ByVal f As RAAS.Form1) As String
        Dim t As DataTable = f.DataGrid1.DataSource
        If t Is Nothing Then Return ""
        Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ChangeID"))))
    End Function

    ' Inserts a change request with two fields, Environment and Ticket, and returns its ChangeID.
    Function AddChange(ByVal env As String, ByVal ticket As String, ByVal sqlText As String, ByVal by As String, ByVal approved As Boolean) As Integer
        Return Sql("insert into sqlchanges (Field1Label,Field1Value,Field2Label,Field2Value,SQLText,SubmittedBy,Approved,ApprovedBy) values ('Environment',@0,'Ticket',@1,@2,@3,@4,'');select @@identity", env, ticket, sqlText, by, approved).Rows(0)(0)
    End Function

    ' The input fields Environment (a ComboBox with the values Dev and Prod) and Ticket (a TextBox).
    Sub AddFields()
        Sql("insert into inputfields (fcaption,ftype,forder,hasvalues) values ('Environment','ComboBox',1,1),('Ticket','TextBox',2,0);" &
            "insert into inputfieldvalues (inputfieldid,fvalue) select id,'Dev' from inputfields where fcaption = 'Environment';" &
            "insert into inputfieldvalues (inputfieldid,fvalue) select id,'Prod' from inputfields where fcaption = 'Environment'")
    End Sub

End Module

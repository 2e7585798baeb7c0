' The start: Form1_Load against the stand-in, then login with the seeded administrator.
Public Class StartTests

    <Fact>
    Sub IntegratedUserIsWelcomedAtLoad()
        Reset()
        ' The current Windows account is stored as an Integrated user, so load recognises it
        ' without a login.
        Sql("insert into users (userid,type,password,submit,admin,script,approve) values (@0,'Integrated','',1,1,1,1)", Environment.UserName)
        Using f As RAAS.Form1 = Start()
            Assert.Equal("Welcome " & Environment.UserName, f.Label42.Text)
            ' A recognised user gets no login button.
            Assert.False(f.Button13.Visible)
        End Using
    End Sub

    <Fact>
    Sub UnknownUserIsAskedToLogIn()
        Reset()
        Using f As RAAS.Form1 = Start()
            ' When no user matches the account, load asks for a login and hides the welcome label.
            Assert.Equal("Please Login.", f.Label43.Text)
            Assert.False(f.Label42.Visible)
            Assert.True(f.Button13.Visible)
        End Using
    End Sub

    <Fact>
    Sub LoginWithSeededAdministratorAndWithWrongPassword()
        Reset()
        Using f As RAAS.Form1 = Start()
            f.TextBox29.Text = "admin"
            f.TextBox30.Text = "wrong"
            f.Button13.PerformClick()
            ' A wrong password shows the error label and grants nothing.
            Assert.True(f.Label46.Visible)
            Assert.Equal("Invalid Login.  Please try again.", f.Label46.Text)

            f.TextBox30.Text = "admin"
            f.Button13.PerformClick()
            Assert.Equal("Welcome admin", f.Label42.Text)
            Assert.False(f.Label46.Visible)
            ' The seeded licence key is blank, so login takes Submit, Script and Approve away and says so.
            Assert.Equal("License has expired or is invalid.  Please contact your administrator", f.Label43.Text)
            ' Admin is the only right kept.
            Assert.Equal({False, False, False, True}, {GetField(f, "SecSubmit"), GetField(f, "SecScript"), GetField(f, "SecApprove"), GetField(f, "SecAdmin")})
        End Using
    End Sub

    <Fact>
    Sub StatementMariaDbRefusesReachesTheCallerAsSqlException()
        ' A statement the database rejects reaches the caller of Sql as a SqlException whose
        ' message names the bad column.
        Dim ex As SqlException = Assert.Throws(Of SqlException)(Sub() Sql("select nosuchcolumn from users"))
        Assert.Contains("nosuchcolumn", ex.Message)
    End Sub

End Class

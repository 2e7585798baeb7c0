' CheckLicense refuses every key it cannot verify, and says so on the License tab (LinkLabel1).
Public Class LicenseTests

    <Fact>
    Sub RefusesBlankMalformedAndWrongCheckKeysInEachMode()
        Reset()
        Using f As RAAS.Form1 = Start()
            For Each intMode As Boolean In {False, True}
                For Each key As String In {"", "12/31/2099", "2099-12-31", "31/12/2099 1234ABCD", "12/31/2099-1234ABCD", "31/12/2099-1234ABCD"}
                    f.LinkLabel1.Text = ""
                    Assert.Equal("INVALID", f.CheckLicense(key, intMode))
                    Assert.Equal("The license key is invalid.", f.LinkLabel1.Text)
                Next
            Next
        End Using
    End Sub

End Class

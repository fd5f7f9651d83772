Imports System.Drawing
Imports System.Text.RegularExpressions
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithMarketplacesCheckedAndVersion()
        Using server As New StandIn(), answers As New Dialogs()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            Assert.Equal("AliBayZon - Best Shopper Software", form.Text)
            For Each marketplace In {form.chkEbay, form.chkAmazon, form.chkAliexpress}
                Assert.True(marketplace.Checked)
                Assert.Equal(Color.DodgerBlue, marketplace.BackColor)
            Next
            Assert.Equal("1.0.0.0", form.lblCurrentVersion.Text)
            ' The clock label is filled by a timer, so messages are pumped for up to five seconds
            ' until it shows two-digit hours, minutes and seconds.
            Assert.True(Dialogs.Until(Function() Regex.IsMatch(form.lblTime.Text, "^\d\d:\d\d:\d\d$"), 5))
            Assert.Empty(answers.Texts)
            form.Dispose()
        End Using
    End Sub
End Class

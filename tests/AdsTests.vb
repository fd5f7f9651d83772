Imports System.Reflection
Imports Xunit

Public Class AdsTests
    <Fact>
    Public Sub AdListLoadsAndTheFirstAdShowsAtSecondZero()
        Using server As New StandIn(), answers As New Dialogs()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            Assert.Equal(9, form.lstAdsInSoftware.Items.Count)
            Assert.Equal("None", form.lstAdsInSoftware.Items(0))
            ' Until pumps messages for up to 65 seconds, a whole minute with some margin, so that
            ' the form's timer can tick and fill the ad labels.
            Assert.True(Dialogs.Until(Function() form.lblAdText3.Text = "Click Here !!!", 65))
            Assert.Equal("Summer Sale", form.lblAdText1.Text)
            Assert.Equal("Shoes and bags at half price this week", form.lblAdText2.Text)
            Assert.NotNull(form.picAds.Image)
            Assert.Empty(answers.Texts)
            form.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableServerShowsConnectionFailedAndLeavesOnlyNone()
        Using answers As New Dialogs()
            ' No StandIn runs in this test, so nothing listens on port 9 and the fetch of the ad
            ' list is refused.
            StandIn.UseProxy(9)
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            Assert.Equal({"Connection Failed!"}, answers.Texts)
            Assert.Equal({"None"}, form.lstAdsInSoftware.Items.Cast(Of String)())
            form.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub BrokenRecordRestartsFromTheFirstAd()
        Using server As New StandIn(), answers As New Dialogs()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            ' The two appended items form a record that the rotation cannot show, so after Free
            ' Shipping it has to wrap to Summer Sale instead.
            form.lstAdsInSoftware.Items.AddRange({"Broken title", "Broken text"})
            ' The private method is called by reflection, so each call steps the ad rotation at
            ' once instead of waiting for the form's timer.
            Dim showNextAd = form.GetType().GetMethod("HatzegAds", BindingFlags.Instance Or BindingFlags.NonPublic)
            For Each title In {"Summer Sale", "Free Shipping", "Summer Sale", "Free Shipping"}
                showNextAd.Invoke(form, Nothing)
                Assert.Equal(title, form.lblAdText1.Text)
            Next
            form.Dispose()
        End Using
    End Sub
End Class

Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The tests drive the form by calling its protected On* methods through reflection, just as a
''' click or a key press would, without any real input.
''' </summary>
Public Class SearchTests
    Private Shared Sub Raise(control As Control, eventMethod As String, args As EventArgs)
        ' The lookup matches on the exact runtime type of args, so each call must pass the
        ' EventArgs subclass the method declares, for example KeyEventArgs for OnKeyDown.
        control.GetType().GetMethod(eventMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    <Fact>
    Public Sub ClickOnAPictureFlipsItsMarketplace()
        Using server As New StandIn(), answers As New Dialogs()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            ' Two clicks on each picture have to bring its checkbox back to checked, so each pair
            ' starts from, and leaves, the state the form opened with.
            For Each pair In {(form.picEbay, form.chkEbay), (form.picAmazon, form.chkAmazon), (form.picAliExpress, form.chkAliexpress)}
                Raise(pair.Item1, "OnClick", EventArgs.Empty)
                Assert.False(pair.Item2.Checked)
                Assert.Equal(Color.Transparent, pair.Item2.BackColor)
                Raise(pair.Item1, "OnClick", EventArgs.Empty)
                Assert.True(pair.Item2.Checked)
                Assert.Equal(Color.DodgerBlue, pair.Item2.BackColor)
            Next
            form.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub EnterOpensOneAddressPerCheckedMarketplaceAndAnEmptyBoxNone()
        Using server As New StandIn(), answers As New Dialogs()
            Dim browser As New Browser()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            ' Amazon is unchecked, so only the eBay and AliExpress addresses should follow.
            Raise(form.picAmazon, "OnClick", EventArgs.Empty)

            form.txtSearch.Text = ""
            ' With an empty box, Enter has to show the message and open no address.
            Raise(form.txtSearch, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal({"Please type your search"}, answers.Texts)

            form.txtSearch.Text = "red shoes"
            Raise(form.txtSearch, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' Opened waits up to ten seconds for a third address and then returns whatever was
            ' logged, so getting only two shows that the unchecked Amazon opened nothing.
            Assert.Equal({
                "http://rover.ebay.com/rover/1/711-53200-19255-0/1?ff3=4&pub=EBAY_PUBLISHER_ID&toolid=10001&campid=EBAY_CAMPAIGN_ID&customid=softool-red-shoes&mpre=https%3A%2F%2Fwww.ebay.com%2Fsch%2Fi.html%3F_from%3DR40%26_trksid%3Dm570.l1313%26_nkw%3Dred%2Bshoes%26_sacat%3D0",
                "https://alitems.com/g/ALIEXPRESS_AFFILIATE_ID/?subid=softtool-aliexp&ulp=https%3A%2F%2Fwww.aliexpress.com%2Fwholesale%3FcatId%3D0%26initiative_id%3DSB_20190127135903%26SearchText%3Dred%2Bshoes"},
                browser.Opened(3))
            form.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub AdClickAndMakersLinkOpenTheirAddressesAndOtherSchemesNothing()
        Using server As New StandIn(), answers As New Dialogs()
            Dim browser As New Browser()
            Dim form = AliBayZon.My.MyProject.Forms.frmMain
            form.Show()
            Dim showNextAd = form.GetType().GetMethod("HatzegAds", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Item 7 now holds a file address, so the second ad shown carries a scheme other than
            ' http, and its link and picture clicks must open nothing.
            form.lstAdsInSoftware.Items(7) = "file:///etc/passwd"
            showNextAd.Invoke(form, Nothing)
            ' The first ad's link and its picture should each open the same sale address.
            Raise(form.lblAdText3, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.lblAdText3.Links(0)))
            Raise(form.picAds, "OnClick", EventArgs.Empty)
            showNextAd.Invoke(form, Nothing)
            Raise(form.lblAdText3, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.lblAdText3.Links(0)))
            Raise(form.picAds, "OnClick", EventArgs.Empty)
            Raise(form.lnkCalranix, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.lnkCalranix.Links(0)))
            ' Asking for four entries makes Opened wait out its timeout, so getting exactly three
            ' shows that the file address never reached the browser.
            Assert.Equal({"http://shop.example/summer-sale", "http://shop.example/summer-sale", "http://best.calranix.example"}, browser.Opened(4))
            form.Dispose()
        End Using
    End Sub
End Class

' Shows a search box with three store checkboxes. On search, it opens one affiliate search URL for
' each checked store through NavigateWebURL, encoding the typed term differently for each target
' before splicing it in. A timer rotates text-and-image ads read at startup from a remote list of
' four lines per ad, which is kept in a hidden list box. A running activity log in Peilut collects
' searches, clicks, and start and end times. On closing, a hidden browser loads a contact page,
' fills its form with that log plus the version and culture, and submits it before the process
' ends.
Option Explicit On
Option Strict Off
Imports Microsoft.VisualBasic

Imports System
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Threading.Thread
Imports System.Runtime.CompilerServices
Imports System.Net.Mail

Imports System.Drawing.Design
Imports System.Globalization
Imports System.Security.Permissions
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Drawing

Imports System.Data.SqlClient

Public Class frmMain
#Region "********************* Declarations ********************* "
    ''' <summary>
    ''' Encoded forms of the search term, rebuilt on each search from the trimmed box text;
    ''' btnSearch_Click shows how each one is encoded.
    ''' </summary>
    Dim Chipus, ChipusMinus, ChipusWalMart, ChipusAmazon As String
    Dim SapakSearch As String = ""
    Dim Mone As Integer

    ''' <summary>
    ''' Index in lstAdsInSoftware of the first of the four lines of the ad on display. HatzegAds
    ''' advances it by 4, so a value of -3 makes the first call land on 1.
    ''' </summary>
    Dim AdsMone As Integer
    ''' <summary>
    ''' Click target of the ad on display, checked by IsWebAddress before it is opened.
    ''' </summary>
    Dim AdsForward As String = ""

    ''' <summary>
    ''' Activity log appended to by the handlers and sent as the message body by
    ''' ShelachToContactForm.
    ''' </summary>
    Dim Peilut As String = ""
    Dim Shura As Integer = 1
#End Region

#Region "********************* Text Box ********************* "
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        txtSearch.SelectAll()
    End Sub
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter runs the same path as a click, including the empty-text check.
        If e.KeyCode = Keys.Enter Then
            btnSearch.PerformClick()
        End If
    End Sub
#End Region

#Region "********************* Click Shoppers ********************* "
    ''' <summary>
    ''' Clicking the logo toggles its checkbox and shows the checked state with a blue background;
    ''' btnSearch_Click reads only CheckState, not the color.
    ''' </summary>
    Private Sub picEbay_Click(sender As Object, e As EventArgs) Handles picEbay.Click
        If chkEbay.CheckState = CheckState.Checked Then
            chkEbay.CheckState = CheckState.Unchecked
            chkEbay.BackColor = Color.Transparent
        Else
            chkEbay.CheckState = CheckState.Checked
            chkEbay.BackColor = Color.DodgerBlue
        End If
    End Sub
    Private Sub picEbay_MouseLeave(sender As Object, e As EventArgs) Handles picEbay.MouseLeave
        picEbay.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' A hand cursor while over the logo, restored on leave, marks it as clickable.
    ''' </summary>
    Private Sub picEbay_MouseMove(sender As Object, e As MouseEventArgs) Handles picEbay.MouseMove
        picEbay.Cursor = Cursors.Hand
    End Sub


    Private Sub picAmazon_Click(sender As Object, e As EventArgs) Handles picAmazon.Click
        If chkAmazon.CheckState = CheckState.Checked Then
            chkAmazon.CheckState = CheckState.Unchecked
            chkAmazon.BackColor = Color.Transparent
        Else
            chkAmazon.CheckState = CheckState.Checked
            chkAmazon.BackColor = Color.DodgerBlue
        End If
    End Sub
    Private Sub picAmazon_MouseLeave(sender As Object, e As EventArgs) Handles picAmazon.MouseLeave
        picAmazon.Cursor = Cursors.Default
    End Sub
    Private Sub picAmazon_MouseMove(sender As Object, e As MouseEventArgs) Handles picAmazon.MouseMove
        picAmazon.Cursor = Cursors.Hand
    End Sub


    Private Sub picAliExpress_Click(sender As Object, e As EventArgs) Handles picAliExpress.Click
        If chkAliexpress.CheckState = CheckState.Checked Then
            chkAliexpress.CheckState = CheckState.Unchecked
            chkAliexpress.BackColor = Color.Transparent
        Else
            chkAliexpress.CheckState = CheckState.Checked
            chkAliexpress.BackColor = Color.DodgerBlue
        End If
    End Sub
    Private Sub picAliExpress_MouseLeave(sender As Object, e As EventArgs) Handles picAliExpress.MouseLeave
        picAliExpress.Cursor = Cursors.Default
    End Sub
    Private Sub picAliExpress_MouseMove(sender As Object, e As MouseEventArgs) Handles picAliExpress.MouseMove
        picAliExpress.Cursor = Cursors.Hand
    End Sub
#End Region

#Region "********************* Search ********************* "
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor

        ' Only empty text is rejected here; a term made only of spaces passes this check and is
        ' trimmed to empty below.
        If String.IsNullOrEmpty(txtSearch.Text) Then
            MsgBox("Please type your search", vbCritical, "Error")
            txtSearch.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Peilut += "Search for: " & txtSearch.Text & vbNewLine
        Chipus = txtSearch.Text
        ' Both the eBay and AliExpress targets are embedded URL-encoded inside another URL. For
        ' them the term is URL-encoded twice: a space becomes %2B, which decodes once to "+". For
        ' example, "red shoes" becomes "red%2Bshoes", and "&" becomes %2526.
        Chipus = Chipus.Trim
        Chipus = WebUtility.UrlEncode(WebUtility.UrlEncode(Chipus))

        ' Spaces become hyphens before a single encoding, so "red shoes" gives "red-shoes"; this
        ' form goes into the eBay customid parameter.
        ChipusMinus = txtSearch.Text
        ChipusMinus = ChipusMinus.Trim
        ChipusMinus = WebUtility.UrlEncode(ChipusMinus.Replace(" ", "-"))

        ChipusAmazon = txtSearch.Text
        ' The Amazon query is not nested, so it is encoded once and a plain "+" stands for each space.
        ChipusAmazon = ChipusAmazon.Trim
        ChipusAmazon = WebUtility.UrlEncode(ChipusAmazon)

        ChipusWalMart = txtSearch.Text
        ChipusWalMart = ChipusWalMart.Trim
        ChipusWalMart = ChipusWalMart.Replace(" ", "%2520")

        ' The button is hidden and the box disabled while URLs are launched, so a second search
        ' cannot start. The Finally block restores both even when a launch throws, and since there
        ' is no Catch the exception still propagates afterwards.
        btnSearch.Visible = False
        txtSearch.Enabled = False


        Try
            'Ebay
            If chkEbay.CheckState = CheckState.Checked Then
                ' Each checked store is launched in turn, eBay, Amazon, then AliExpress, with
                ' SapakSearch overwritten each time; with all three checked, three URLs are
                ' opened.
                SapakSearch = "http://rover.ebay.com/rover/1/711-53200-19255-0/1?ff3=4&pub=EBAY_PUBLISHER_ID&toolid=10001&campid=EBAY_CAMPAIGN_ID&customid=softool-" & ChipusMinus & "&mpre=https%3A%2F%2Fwww.ebay.com%2Fsch%2Fi.html%3F_from%3DR40%26_trksid%3Dm570.l1313%26_nkw%3D" & Chipus & "%26_sacat%3D0"
                NavigateWebURL(SapakSearch)
            End If

            'Amazon
            If chkAmazon.CheckState = CheckState.Checked Then
                SapakSearch = "https://www.amazon.com/s/ref=nb_sb_noss_1?url=search-alias%3Daps&field-keywords=" & ChipusAmazon & "&_encoding=UTF8&tag=AMAZON_ASSOCIATE_TAG&linkCode=ur2&linkId=AMAZON_LINK_ID&camp=1789&creative=9325"
                NavigateWebURL(SapakSearch)
            End If

            'Aliexpress
            If chkAliexpress.CheckState = CheckState.Checked Then
                ' The search term ends this URL inside the percent-encoded ulp value, so nothing
                ' follows Chipus.
                SapakSearch = "https://alitems.com/g/ALIEXPRESS_AFFILIATE_ID/?subid=softtool-aliexp&ulp=https%3A%2F%2Fwww.aliexpress.com%2Fwholesale%3FcatId%3D0%26initiative_id%3DSB_" & "20190127135903%26SearchText%3D" & Chipus
                NavigateWebURL(SapakSearch)
            End If
        Finally
            Me.Cursor = Cursors.Default
            btnSearch.Visible = True
            txtSearch.Enabled = True
            txtSearch.Focus()
        End Try
    End Sub
#End Region

#Region "********************* Functions ********************* "
    ''' <summary>
    ''' Opens URL through Process.Start. When a browser program is named, it is tried first and any
    ''' exception falls back to the plain call; every call in this form uses the default.
    ''' </summary>
    Private Sub NavigateWebURL(ByVal URL As String, Optional browser As String = "default")
        If browser <> "default" Then
            Try
                Process.Start(browser, URL)
            Catch ex As Exception
                Process.Start(URL)
            End Try
        Else
            Process.Start(URL)
        End If
    End Sub

    ''' <summary>
    ''' True only for an absolute http or https URI. Empty text, a relative path such as
    ''' "shop/item", or another scheme such as file or mailto gives False.
    ''' </summary>
    Private Function IsWebAddress(ByVal URL As String) As Boolean
        Dim target As Uri = Nothing
        If String.IsNullOrEmpty(URL) Then Return False
        If Not Uri.TryCreate(URL, UriKind.Absolute, target) Then Return False
        Return target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps
    End Function

    Private Sub lnkCalranix_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCalranix.LinkClicked
        Peilut += "Click on Just For You" & vbNewLine
        NavigateWebURL("http://best.calranix.example")
    End Sub

    ''' <summary>
    ''' The log is closed off first so that the submitted form includes the end line. The UI is
    ''' locked so nothing new starts while CalranixContact blocks, and End stops the process right
    ''' after the message box.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Peilut += "End: " & Now() & vbNewLine
        Peilut += "************************************"

        txtSearch.Text = " ... Thank You For Using AliBayZon Software ... CLOSING NOW!!! ..."
        txtSearch.Enabled = False
        tlpAd.Visible = False
        tlpShoppers.Visible = False
        btnSearch.Visible = False

        CalranixContact()

        Dim X As String = ""
        X = X & "Thank you for using AliBayZon Software" & vbNewLine
        X = X & "Please tell others" & vbNewLine
        X = X & vbNewLine
        X = X & "Calranix Softwares" & vbNewLine
        X = X & "http://best.calranix.example/alibayzon" & vbNewLine
        X = X & "info@calranix.example" & vbNewLine
        X = X & ""
        MsgBox(X, MsgBoxStyle.Information, "Exit")
        End
    End Sub

    ''' <summary>
    ''' Fills the loaded contact page's fields by element id and submits its first form. If any id
    ''' is missing, GetElementById returns Nothing, the next call throws, and the empty Catch leaves
    ''' the form unsent.
    ''' </summary>
    Private Sub ShelachToContactForm()
        Me.Cursor = Cursors.WaitCursor

        Dim Girsa As String = Application.ProductVersion
        Dim Medina As String = System.Globalization.CultureInfo.CurrentCulture.ToString
        Dim sBody As String = "Software= AliByaZon Software" & vbCrLf & "Girsa= " & Girsa & vbCrLf & "Sug  = Free" & vbCrLf & "Medina= " & Medina & vbCrLf & "Sikum: " & Peilut
        Try
            wbrContact.Document.GetElementById("your-name").SetAttribute("value", "AliByaZon Software is Active")
            wbrContact.Document.GetElementById("your-email").SetAttribute("value", "user@mail.example")
            wbrContact.Document.GetElementById("your-subject").SetAttribute("value", "AliByaZon Software is Active")
            wbrContact.Document.GetElementById("your-message").SetAttribute("value", sBody)
            ' Waits one second on the UI thread before submitting, then permits navigation so that
            ' the form post can load.
            Thread.Sleep(1000)
            wbrContact.AllowNavigation = True
            wbrContact.Document.Forms(0).InvokeMember("submit")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "********************* Small ********************* "
    Private Sub frmMain_Leave(sender As Object, e As EventArgs) Handles Me.Leave
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The browser and the ad list box are shrunk to 1x1 because they serve only as a page
        ' loader and a string store, not as visible UI.
        With wbrContact
            .Visible = False
            .Width = 1
            .Height = 1
            .Location = New Point(20, 20)
        End With

        With lstAdsInSoftware
            .Width = 1
            .Height = 1
            .Location = New Point(20, 20)
        End With

        ' tlpLoading is sized here and then hidden and shrunk again at the end of Hatchala.
        With tlpLoading
            .Width = 355
            .Height = 178
            .Location = New Point(514, 305)
        End With

        ' Peilut
        Peilut += vbNewLine
        Peilut += "Start: " & Now() & vbNewLine

        ' Clearing the list makes Hatchala always fetch the ad file on load.
        lstAdsInSoftware.Items.Clear()
        AdsMone = -3
        lblAdText1.Text = ""
        lblAdText2.Text = ""
        lblAdText3.Text = ""

        lblCurrentVersion.Text = Application.ProductVersion
        Hatchala()
    End Sub

    ''' <summary>
    ''' Runs once from Load: it fetches ads if none are held, then starts the clock timer that also
    ''' drives ad rotation.
    ''' </summary>
    Private Sub Hatchala()
        If lstAdsInSoftware.Items.Count = 0 Then
            LoadAdsInSoftware()
        End If

        lblTime.Visible = True
        tmrTime.Enabled = True

        With tlpLoading
            .Visible = False
            .Width = 20
            .Height = 20
            .Location = New Point(20, 20)
        End With

        tlpMenu.Visible = True
    End Sub

    ''' <summary>
    ''' Blocks inside FormClosing until the contact page has loaded and the form has been filled and
    ''' submitted.
    ''' </summary>
    Private Sub CalranixContact()
        wbrContact.Visible = True
        wbrContact.Navigate("http://www.calranix.example/contact/?tid=alibayzon", False)

        ' Navigate returns before the page is loaded. Messages are pumped until loading completes
        ' so that ShelachToContactForm can find the form fields.
        Do While (wbrContact.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        Loop

        ShelachToContactForm()
        wbrContact.Visible = False
    End Sub

    ''' <summary>
    ''' Index 0 always holds "None", so ad groups start at index 1. Each ad is four lines: first
    ''' text, second text, click target, then image location. On failure, the lines read so far
    ''' stay; if none were read, the list holds only "None".
    ''' </summary>
    Private Sub LoadAdsInSoftware()
        Dim AdsLine As String = "None"
        lstAdsInSoftware.Items.Add(AdsLine)
        Try
            Dim httpRequest As HttpWebRequest
            Dim httpResponse As HttpWebResponse
            Dim streamReader As StreamReader

            httpRequest = DirectCast(WebRequest.Create("http://best.calranix.example/progrun/alibayzon/AdsInSoftware.txt"), HttpWebRequest)
            httpResponse = CType(httpRequest.GetResponse(), HttpWebResponse)
            streamReader = New StreamReader(httpResponse.GetResponseStream())

            Using streamReader
                While Not streamReader.EndOfStream
                    AdsLine = streamReader.ReadLine()
                    lstAdsInSoftware.Items.Add(AdsLine)
                End While
            End Using
        Catch ex As Exception
            MsgBox("Connection Failed!", MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub HatzegAds()
        picAds.Visible = True
        AdsMone += 4
        If AdsMone >= lstAdsInSoftware.Items.Count Then
            AdsMone = 1
        End If

        Try
            lblAdText1.Text = lstAdsInSoftware.Items.Item(AdsMone).ToString() 'Text1
            lblAdText2.Text = lstAdsInSoftware.Items.Item(AdsMone + 1).ToString() 'Text2
            lblAdText3.Text = "Click Here !!!"
            AdsForward = lstAdsInSoftware.Items.Item(AdsMone + 2).ToString()
            picAds.Load(lstAdsInSoftware.Items.Item(AdsMone + 3).ToString()) 'Image
        Catch ex As Exception
            ' Testing for index 1 before the reset keeps the recursion to at most one extra call,
            ' since the retry always starts at 1.
            Dim FirstAdFailed As Boolean = (AdsMone = 1)
            AdsMone = -3
            If Not FirstAdFailed Then
                HatzegAds()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Logs the first ad text and opens the stored target only when it is a web address;
    ''' picAds_Click does the same for the image.
    ''' </summary>
    Private Sub lblAdText3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblAdText3.LinkClicked
        Peilut += "Ads Clicked: " & lblAdText1.Text & vbNewLine
        Dim AdTarget As String = AdsForward.Trim()
        If IsWebAddress(AdTarget) Then
            NavigateWebURL(AdTarget)
        End If
    End Sub

    Private Sub tmrTime_Tick(sender As Object, e As EventArgs) Handles tmrTime.Tick
        lblTime.Text = Format(Now, "HH:mm:ss")

        ' Characters 7 and 8 of "HH:mm:ss" are the seconds, so the ad changes on ticks that fall
        ' in second 00 of a minute, such as 14:05:00.
        If Mid(lblTime.Text, 7, 2) = "00" Then
            HatzegAds()
        End If

    End Sub
#End Region

#Region "********************* Pictures ********************* "
    Private Sub picAds_Click(sender As Object, e As EventArgs) Handles picAds.Click
        Peilut += "Image Clicked: " & lblAdText1.Text & vbNewLine
        Dim AdTarget As String = AdsForward.Trim()
        If IsWebAddress(AdTarget) Then
            NavigateWebURL(AdTarget)
        End If
    End Sub
    Private Sub picAds_MouseLeave(sender As Object, e As EventArgs) Handles picAds.MouseLeave
        picAds.Cursor = Cursors.Default
    End Sub
    Private Sub picAds_MouseMove(sender As Object, e As MouseEventArgs) Handles picAds.MouseMove
        picAds.Cursor = Cursors.Hand
    End Sub
#End Region

#Region "********************* Search Button ********************* "
    ''' <summary>
    ''' Uses the same hover cursor pattern as the store logos.
    ''' </summary>
    Private Sub btnSearch_MouseLeave(sender As Object, e As EventArgs) Handles btnSearch.MouseLeave
        btnSearch.Cursor = Cursors.Default
    End Sub
    Private Sub btnSearch_MouseMove(sender As Object, e As MouseEventArgs) Handles btnSearch.MouseMove
        btnSearch.Cursor = Cursors.Hand
    End Sub
#End Region

End Class

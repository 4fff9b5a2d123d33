Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Xml
Imports System.Configuration

''' <summary>
''' Runs a pharmacy-billing token screen. On each load it rebuilds the session user and head-office
''' codes from an encrypted verificationcode parameter when they are missing, and picks the
''' touch-prompt text from head-office parameters or configuration. On the first load it builds a
''' scrolling ticker from an XML message file. It then shows the next "PB" token for the OUCode
''' outlet. The create button records the token held in a hidden field, refreshes the next number
''' and, unless an appSetting suppresses it, asks client script for a print preview. Load,
''' fillsession and CreateScroller share the session keys HoCode and Slno.
''' </summary>
Public Class TV_TVPharmacyBilling
    Inherits System.Web.UI.Page
    Dim _genFun As New GenFunction
    Dim _dt As New DataTable
    Dim _TVDisplayBll As New TVDisplaySystemBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session is rebuilt only when a code is missing and a verificationcode parameter
        ' exists; otherwise the existing values are kept.
        If (IsNothing(Session("UserCode")) Or IsNothing(Session("HoCode"))) AndAlso Not IsNothing(Request("verificationcode")) Then
            If Len(Trim(Request("verificationcode"))) > 0 Then
                Dim decryptstr As String = _genFun.GetDecriptData(Trim(Request("verificationcode")), "A")
                ' The decrypted text is split by position: for "ABCDEF" the user code is "ABCD"
                ' and the head-office code is "EF".
                Session("UserCode") = Trim(Left(decryptstr, 4))
                Session("HoCode") = Trim(Right(decryptstr, 2))
                If IsNothing(Session("UserCode")) OrElse IsNothing(Session("HoCode")) Then

                    _genFun.RunScript(Me, "ShowError('Error','Failed to load from direct url');", True)
                    Exit Sub
                End If
            End If
        End If

        Dim HOcode As String = Session("HoCode")
        Dim strHOspeccific As OpParamDto = New OpParamDto()
        Dim objreg As New RegistrationBLL
        Dim dtparam As DataTable
        ' Row 0 is read without a count check, so the parameter lookup must return a row for this
        ' head office.
        dtparam = objreg.GetParamData(Session("HoCode").ToString)
        If (dtparam.Rows(0).Item("MHC_CUSTOMTOKDISP").ToString = "Y") Then
            clickdiv.InnerHtml = "<b>Touch here for token</b><br /><b>ടോക്കണിനായി ഇവിടെ അമർത്തുക</b><br />"

        Else
            ' Only the configured value "1" gives the touch prompt; any other value, including an
            ' empty one, falls through to "Click Here".
            Dim CustomTokenType As String = _genFun.GetConfiguration("PHCustomTokenGenerateType")
            If CustomTokenType = "1" Then
                clickdiv.InnerHtml = "Touch here for token<br />"
            Else
                clickdiv.InnerHtml = "Click Here<br />"
            End If
        End If
        ' The ticker is built only on the first request, not on postbacks.
        If Not Page.IsPostBack Then
            Try
                CreateScroller()
            Catch ex As Exception
                Dim genFun As GenFunction = New GenFunction()
                genFun.AddToLogFile("TV Full Screen Page Load : " & ex.Message)
            End Try
        End If
        ' This runs on every request, including button postbacks, so the shown token is always
        ' re-read.
        setNextTokenNumber()

    End Sub
    ''' <summary>
    ''' A Slno in the query string wins; otherwise the first display row matching the client IP sets
    ''' both Slno and HoCode, which can replace the HoCode set in Page_Load. Errors are shown and
    ''' logged, not rethrown.
    ''' </summary>
    Private Sub fillsession()
        Try
            Dim TVDisplayBll As New TVDisplaySystemBLL
            If (Request.QueryString("Slno") <> "") Then
                Session("Slno") = Request.QueryString("Slno")
            Else
                Dim IP As String = Request.UserHostAddress.ToString
                Dim dt As DataTable = TVDisplayBll.GetDISPDetails(IP)
                If (dt.Rows.Count > 0) Then
                    Session("Slno") = dt.Rows(0).Item("TDN_SLNO").ToString
                    Session("HoCode") = dt.Rows(0).Item("MH_CODE").ToString

                End If
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','" & ex.Message & "');", False)
            _genFun.AddToLogFile("fillsession : " & ex.Message)
        End Try
    End Sub

    Private Sub CreateScroller()
        Dim cign As Integer = 0
        Try
            Dim TVDisplayBll As New TVDisplaySystemBLL
            Dim dt As New DataTable
            Dim Hcode As String = Session("HoCode")
            Dim dtp As DateTime
            Dim DT_Adm As DateTime
            Dim dtpt As DateTime
            Dim dtptmc As DateTime
            Dim dtpdoct As DateTime
            Dim filter As String = ""
            Dim displayConfig As String = ""
            Dim sb1 As New Text.StringBuilder
            Dim strXml As String
            Dim dispSlno As String
            Dim whereclause As String = ""
            Dim rowCount As Integer
            Dim pre_updatedDate As DateTime

            displayConfig = Session("Slno")
            divData.InnerHtml = ""
            txtmsgslno.Value = ""
            ' displayConfig was read before this call, so it holds the earlier Slno.
            fillsession()
            dt = TVDisplayBll.LoadTVMessages("")
            strXml = ""

            Dim strExcludeMsg1 As String
            Dim strExcludeMsg2 As String


            Dim strappPath As String = Server.MapPath("~") & "/TV/html/"
            sb1.Clear()

            Dim xmlDoc As New XmlDocument
            ' The file lives at a fixed path under the application root; if it is missing, the
            ' load throws and the catch below handles it.
            xmlDoc.Load(strappPath & "PharmacyBillingMesage.xml")

            Dim xmllist As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("/MessageTable/Message")

            For Each xmlNod As XmlNode In xmllist
                Dim strMsgText As String = xmlNod.SelectSingleNode("MessageText").InnerText
                sb1.AppendLine("<img src='img/ILoad.gif' style='width:40px;height:39px;border:none' id='imgPatient'/> " & strMsgText)
            Next

            If sb1.ToString <> "" Then
                Dim Lenchrctr As Integer = 0
                Lenchrctr = Len(sb1.ToString)

                Dim RowsCount As Integer = 0

                ' Short text is padded by appending the whole builder to itself, and the loop
                ' variable is reset to the new length. For 300 characters this gives 602, then
                ' 1206, and the loop ends once the length passes 1000.
                If Len(StrConv(sb1.ToString, vbProperCase)) < 1000 Then
                    For cign = Lenchrctr To 1000
                        sb1.AppendLine(sb1.ToString)
                        cign = Len(sb1.ToString)
                    Next
                End If

                divScroller.Visible = True
                divData.InnerHtml = sb1.ToString
                ' Calls client-side functions to start the ticker and the sound.
                _genFun.RunScript(Me, "newsTicker();soundDisp();", False)


            Else
                divScroller.Visible = False
            End If


        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','" & ex.Message & "');", False)
            _genFun.AddToLogFile("fill repeater : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Stores the number it displays in hdnPBCount, so the button handler inserts exactly the token
    ''' the user saw.
    ''' </summary>
    Sub setNextTokenNumber()
        Dim _tvCounter As TVDisplaySystemBLL = New TVDisplaySystemBLL()
        Dim nextToken As Integer = 0

        Dim PH_Name As String = Request.QueryString("phcname")
        Dim PH_OUCode As String = Request.QueryString("OUCode")

        nextToken = _tvCounter.getNextPBToken("PB", PH_OUCode)
        lblphcname.InnerText = PH_Name
        divPBCount.InnerHtml = "Next Token <span class='cssTNumber'>" & nextToken.ToString & "</span>"
        hdnPBCount.Value = nextToken

    End Sub


    Protected Sub btnPBCreate_ServerClick(sender As Object, e As EventArgs) Handles btnPBCreate.ServerClick
        Dim _tvCounter As TVDisplaySystemBLL = New TVDisplaySystemBLL()

        ' The token comes from the hidden field of the last render and is not re-queried; an empty
        ' or non-numeric value makes Convert.ToInt32 throw.
        Dim tokennumber As Integer = Convert.ToInt32(hdnPBCount.Value)
        Dim PH_OUCode As String = Request.QueryString("OUCode")


        _tvCounter.InsertPBToken("PB", tokennumber, PH_OUCode)
        ' Refreshing after the insert moves the display on to the following token.
        setNextTokenNumber()


        Dim showPrvStatus As String = "0"
        showPrvStatus = ConfigurationManager.AppSettings.Item("HidePharmacyTokenPrint")

        ' A missing key counts as "0", and only exactly "1" hides the preview.
        If IsNothing(showPrvStatus) Then
            showPrvStatus = "0"
        End If

        If showPrvStatus <> "1" Then
            ' Passes the token, the "PB" type and today's date as dd/MM/yyyy to the client
            ' preview.
            _genFun.RunScript(Me, "ShowPrintPreview('" & tokennumber.ToString & "', 'PB', '" & _genFun.GetDateString(Today, "dd/MM/yyyy") & "');", True)
        End If


    End Sub
      
End Class

<%@ Page Language="VB" AutoEventWireup="false" EnableEventValidation="false" CodeFile="TVPharmacyBilling.aspx.vb" Inherits="TV_TVPharmacyBilling" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <title>TV Full Screen</title>
    <link href="css/style.css" rel="stylesheet" type="text/css" />
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <script type="text/javascript" src="../jqueryui/js/jquery.dataTables.js"></script>
    <script src="../jqueryui/js/Clock_Plug_in.min.js" type="text/javascript"></script>
    <link href="../jqueryui/css/ClockStyle.css" rel="stylesheet" type="text/css" />
    <script src="js/jquery.tickerNews.min.js" type="text/javascript"></script>
    <link href="js/style.css" rel="stylesheet" type="text/css" />
    <link href="js/theme.css" rel="stylesheet" type="text/css" />
</head>
<body onload="TriggerClick();">
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManger1" runat="server">
    </asp:ScriptManager>
    <asp:UpdateProgress ID="UpdateProgess1" runat="server">
        <ProgressTemplate>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <div id="KioskTablePBDiv" class="InnTable" style="padding: 0px; overflow: hidden;
        height: 550px;">
        <img src="img/KioskBackground.png" id="KioskBackImg" />
        <asp:UpdatePanel ID="updPanel1" runat="server" UpdateMode="Conditional">
            <ContentTemplate>
                <label id="lblphcname" runat="server">
                </label>
                <div class='divIconScreen'>
                    <img src='img/NewRegistration.png' style='' /><br />
                    <span id="clickdiv" runat="server" class='KioskNote'>Click Here<br />
                    </span>
                </div>
                <div id="divPBCount" runat="server" class="divKioskText">
                    Nil</div>
                <input type="hidden" id="hdnPBCount" runat="server" />
    </div> </td> </tr> </tbody> </table>
    <div id="divItemSelection" runat="server" class="LGBorder" style="height: 500px;
        overflow: auto; margin-right: 10px; margin-left: 5px; margin-top: 1%;
        border: none;">
    </div>
    <input type="button" id="btnrefreshs" style="display: none;" runat="server" />
    <input type="button" id="btnAddToken" style="display: none;" runat="server" />
    <input type="hidden" id="txtslnos" runat="server" />
    <input type="hidden" id="txtmsgslno" runat="server" />
    <div id="infodiv" runat="server" class="cssNoContent" style="margin-top: 59px; display: none">
    </div>
    </ContentTemplate> </asp:UpdatePanel> </div> </div>
    <div id="divScroller" style="width: 100%;" class="TickerNews theme2" runat="server">
        <div class="ti_wrapper">
            <div class="ti_slide">
                <div class="ti_content">
                    <div id="divData" runat="server" class=" ti_news">
                    </div>
                </div>
            </div>
        </div>
    </div>
    </form>
    <div id="AudioDiv" runat="server">
        <audio class="audioDemo" autoplay>
      <source src="Audio/Alert.wav" type="audio/wav">
    Your browser does not support the audio element.
    </audio>
    </div>
    <script type="text/javascript">
        $(document).ready(function (e) {
            soundDisp();
        });

        function PageReload() {
            $('.audioDemo').trigger('play');
        }
    
    </script>
    <input type="button" id="btnPBCreate" style="display: none" runat="server" />
    <iframe id="CallingPageDiv" style="width: 600px; height: 500px; border: 0px; display: none">
    </iframe>
</body>
</html>

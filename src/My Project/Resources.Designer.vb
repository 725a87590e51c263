Option Strict On
Option Explicit On

Namespace My.Resources

    'A strongly-typed resource module, for looking up localized strings, images, etc.
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("synoTro.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property barCodeNotFound() As String
            Get
                Return ResourceManager.GetString("barCodeNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BtnStartStop() As String
            Get
                Return ResourceManager.GetString("BtnStartStop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmdGetBarCodeDes() As String
            Get
                Return ResourceManager.GetString("cmdGetBarCodeDes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmdGetDattDocData() As String
            Get
                Return ResourceManager.GetString("cmdGetDattDocData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmdGetWebOrderList() As String
            Get
                Return ResourceManager.GetString("cmdGetWebOrderList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmdUploadCustomerData() As String
            Get
                Return ResourceManager.GetString("cmdUploadCustomerData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmdUploadSessionData() As String
            Get
                Return ResourceManager.GetString("cmdUploadSessionData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnetorLockFile() As String
            Get
                Return ResourceManager.GetString("ConnetorLockFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DelEOT() As String
            Get
                Return ResourceManager.GetString("DelEOT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property deleteMainTable() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(ResourceManager.GetObject("deleteMainTable", resourceCulture), Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Friend ReadOnly Property errAnotherInstance() As String
            Get
                Return ResourceManager.GetString("errAnotherInstance", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errArticoleNotFound() As String
            Get
                Return ResourceManager.GetString("errArticoleNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errDeserilizeFrom() As String
            Get
                Return ResourceManager.GetString("errDeserilizeFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errLicenseDemoEnded() As String
            Get
                Return ResourceManager.GetString("errLicenseDemoEnded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errLicenseNotFound1() As String
            Get
                Return ResourceManager.GetString("errLicenseNotFound1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errLicenseNotFound2() As String
            Get
                Return ResourceManager.GetString("errLicenseNotFound2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errLogin() As String
            Get
                Return ResourceManager.GetString("errLogin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errLoginFailed() As String
            Get
                Return ResourceManager.GetString("errLoginFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsg() As String
            Get
                Return ResourceManager.GetString("errMsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMultiCodeFound() As String
            Get
                Return ResourceManager.GetString("errMultiCodeFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errServerJson() As String
            Get
                Return ResourceManager.GetString("errServerJson", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errUnknowCmd() As String
            Get
                Return ResourceManager.GetString("errUnknowCmd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errWhileReadingWebOrder() As String
            Get
                Return ResourceManager.GetString("errWhileReadingWebOrder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errWhileSavingClientRegistration() As String
            Get
                Return ResourceManager.GetString("errWhileSavingClientRegistration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errWrongJson() As String
            Get
                Return ResourceManager.GetString("errWrongJson", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property export_sql11() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export_sql11", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter_bCode_like() As String
            Get
                Return ResourceManager.GetString("filter_bCode_like", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter_idArtLike() As String
            Get
                Return ResourceManager.GetString("filter_idArtLike", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter_sCode() As String
            Get
                Return ResourceManager.GetString("filter_sCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter_webOrder_dateSort() As String
            Get
                Return ResourceManager.GetString("filter_webOrder_dateSort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter_webOrder_elabDDt() As String
            Get
                Return ResourceManager.GetString("filter_webOrder_elabDDt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter_webOrder_stato() As String
            Get
                Return ResourceManager.GetString("filter_webOrder_stato", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property gp1() As String
            Get
                Return ResourceManager.GetString("gp1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InfoLicense() As String
            Get
                Return ResourceManager.GetString("InfoLicense", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ipAnyAddres() As String
            Get
                Return ResourceManager.GetString("ipAnyAddres", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblErrorInitConnection() As String
            Get
                Return ResourceManager.GetString("lblErrorInitConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblErrorTitle() As String
            Get
                Return ResourceManager.GetString("lblErrorTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property nasServerSetUpNotFound() As String
            Get
                Return ResourceManager.GetString("nasServerSetUpNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewServerData() As String
            Get
                Return ResourceManager.GetString("NewServerData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property pause() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(ResourceManager.GetObject("pause", resourceCulture), Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Friend ReadOnly Property pConnetorLicenseNotValid() As String
            Get
                Return ResourceManager.GetString("pConnetorLicenseNotValid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property puntiVol() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(ResourceManager.GetObject("puntiVol", resourceCulture), Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Friend ReadOnly Property ReqDowloadDDTDetail() As String
            Get
                Return ResourceManager.GetString("ReqDowloadDDTDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReqDowloadWebOrderList() As String
            Get
                Return ResourceManager.GetString("ReqDowloadWebOrderList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReqItemFromBarCode() As String
            Get
                Return ResourceManager.GetString("ReqItemFromBarCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReqUploadCustomer() As String
            Get
                Return ResourceManager.GetString("ReqUploadCustomer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReqUploadSessionCounted() As String
            Get
                Return ResourceManager.GetString("ReqUploadSessionCounted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Script1() As String
            Get
                Return ResourceManager.GetString("Script1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ServerRunningLabel() As String
            Get
                Return ResourceManager.GetString("ServerRunningLabel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property settings() As Global.DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(ResourceManager.GetObject("settings", resourceCulture), Global.DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Friend ReadOnly Property TitleConnectorWindowString() As String
            Get
                Return ResourceManager.GetString("TitleConnectorWindowString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtError() As String
            Get
                Return ResourceManager.GetString("txtError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtOK() As String
            Get
                Return ResourceManager.GetString("txtOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtOKmore() As String
            Get
                Return ResourceManager.GetString("txtOKmore", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

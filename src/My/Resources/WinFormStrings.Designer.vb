Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class WinFormStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(WinFormStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property h() As String
            Get
                Return ResourceManager.GetString("h", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAccountFailed() As String
            Get
                Return ResourceManager.GetString("strAccountFailed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strActive() As String
            Get
                Return ResourceManager.GetString("strActive", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAuthToSRV() As String
            Get
                Return ResourceManager.GetString("strAuthToSRV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strAvailVersion() As String
            Get
                Return ResourceManager.GetString("strAvailVersion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strBalloonAuth() As String
            Get
                Return ResourceManager.GetString("strBalloonAuth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strBaloonAuthError() As String
            Get
                Return ResourceManager.GetString("strBaloonAuthError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strBaloonAuthOK() As String
            Get
                Return ResourceManager.GetString("strBaloonAuthOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strBaloonConnToDrakNet() As String
            Get
                Return ResourceManager.GetString("strBaloonConnToDrakNet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCancelConn() As String
            Get
                Return ResourceManager.GetString("strCancelConn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCheckingUsername() As String
            Get
                Return ResourceManager.GetString("strCheckingUsername", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConfigureTap() As String
            Get
                Return ResourceManager.GetString("strConfigureTap", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConnected() As String
            Get
                Return ResourceManager.GetString("strConnected", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConnecting() As String
            Get
                Return ResourceManager.GetString("strConnecting", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConnectingToDrakNet() As String
            Get
                Return ResourceManager.GetString("strConnectingToDrakNet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strConnectionLost() As String
            Get
                Return ResourceManager.GetString("strConnectionLost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCreatingAccount() As String
            Get
                Return ResourceManager.GetString("strCreatingAccount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strCurrentVersion() As String
            Get
                Return ResourceManager.GetString("strCurrentVersion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDialogFilter() As String
            Get
                Return ResourceManager.GetString("strDialogFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDisclaimer() As String
            Get
                Return ResourceManager.GetString("strDisclaimer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDrakNetUnreachable() As String
            Get
                Return ResourceManager.GetString("strDrakNetUnreachable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strDrkRecov() As String
            Get
                Return ResourceManager.GetString("strDrkRecov", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strEnglish() As String
            Get
                Return ResourceManager.GetString("strEnglish", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strError() As String
            Get
                Return ResourceManager.GetString("strError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strEstablished() As String
            Get
                Return ResourceManager.GetString("strEstablished", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strFrench() As String
            Get
                Return ResourceManager.GetString("strFrench", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strGoToDrak() As String
            Get
                Return ResourceManager.GetString("strGoToDrak", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strInitClient() As String
            Get
                Return ResourceManager.GetString("strInitClient", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strInitializing() As String
            Get
                Return ResourceManager.GetString("strInitializing", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLoading() As String
            Get
                Return ResourceManager.GetString("strLoading", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strLoginStrip() As String
            Get
                Return ResourceManager.GetString("strLoginStrip", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewConnectedToDrakNet() As String
            Get
                Return ResourceManager.GetString("strNewConnectedToDrakNet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNewDrakVersion() As String
            Get
                Return ResourceManager.GetString("strNewDrakVersion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoDrakkardDispo() As String
            Get
                Return ResourceManager.GetString("strNoDrakkardDispo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNoInternetConn() As String
            Get
                Return ResourceManager.GetString("strNoInternetConn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotActive() As String
            Get
                Return ResourceManager.GetString("strNotActive", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotAllowedToCreateAcc() As String
            Get
                Return ResourceManager.GetString("strNotAllowedToCreateAcc", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotConnected() As String
            Get
                Return ResourceManager.GetString("strNotConnected", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotEstablished() As String
            Get
                Return ResourceManager.GetString("strNotEstablished", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strNotSupp() As String
            Get
                Return ResourceManager.GetString("strNotSupp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strOffline() As String
            Get
                Return ResourceManager.GetString("strOffline", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPaid() As String
            Get
                Return ResourceManager.GetString("strPaid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPassOk() As String
            Get
                Return ResourceManager.GetString("strPassOk", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strPassRequires() As String
            Get
                Return ResourceManager.GetString("strPassRequires", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strReadyUse() As String
            Get
                Return ResourceManager.GetString("strReadyUse", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strRetrieveDrakkards() As String
            Get
                Return ResourceManager.GetString("strRetrieveDrakkards", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSaveSuccess() As String
            Get
                Return ResourceManager.GetString("strSaveSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSaveValidPlaceSave() As String
            Get
                Return ResourceManager.GetString("strSaveValidPlaceSave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSpecifyNeedFile() As String
            Get
                Return ResourceManager.GetString("strSpecifyNeedFile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strSpecifyValidFile() As String
            Get
                Return ResourceManager.GetString("strSpecifyValidFile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStartLorlevo() As String
            Get
                Return ResourceManager.GetString("strStartLorlevo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strStopLorlevo() As String
            Get
                Return ResourceManager.GetString("strStopLorlevo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strTrial() As String
            Get
                Return ResourceManager.GetString("strTrial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnableGetVersion() As String
            Get
                Return ResourceManager.GetString("strUnableGetVersion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnableToAuth() As String
            Get
                Return ResourceManager.GetString("strUnableToAuth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUnableToRecovery() As String
            Get
                Return ResourceManager.GetString("strUnableToRecovery", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUsernameAvailable() As String
            Get
                Return ResourceManager.GetString("strUsernameAvailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUsernameIncorr() As String
            Get
                Return ResourceManager.GetString("strUsernameIncorr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUsernameNotAvailable() As String
            Get
                Return ResourceManager.GetString("strUsernameNotAvailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strUsernameRequires() As String
            Get
                Return ResourceManager.GetString("strUsernameRequires", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWaitingConnec() As String
            Get
                Return ResourceManager.GetString("strWaitingConnec", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWrongPassError() As String
            Get
                Return ResourceManager.GetString("strWrongPassError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWrongPassValid() As String
            Get
                Return ResourceManager.GetString("strWrongPassValid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property strWrongUserOrPass() As String
            Get
                Return ResourceManager.GetString("strWrongUserOrPass", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

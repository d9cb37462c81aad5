Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Talvavex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Icon.
        '</summary>
        Friend ReadOnly Property eztalvavex() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("eztalvavex", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property frmCreateAccountTitle() As String
            Get
                Return ResourceManager.GetString("frmCreateAccountTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property frmCreateAdTitle() As String
            Get
                Return ResourceManager.GetString("frmCreateAdTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property frmCreateCampaignTitle() As String
            Get
                Return ResourceManager.GetString("frmCreateCampaignTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property frmCreateRepositoryTitle() As String
            Get
                Return ResourceManager.GetString("frmCreateRepositoryTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property grpCurrentCampaigns() As String
            Get
                Return ResourceManager.GetString("grpCurrentCampaigns", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property grpFutureCampaigns() As String
            Get
                Return ResourceManager.GetString("grpFutureCampaigns", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property grpPreviousCampaigns() As String
            Get
                Return ResourceManager.GetString("grpPreviousCampaigns", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property hdrTrialPeriod() As String
            Get
                Return ResourceManager.GetString("hdrTrialPeriod", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAccountDeleteEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAccountDeleteEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAccountEditEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAccountEditEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAccountNewEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAccountNewEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAccountOpenEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAccountOpenEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAccountRefreshEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAccountRefreshEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAdsDeleteEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAdsDeleteEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAdsEditEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAdsEditEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAdsNewEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAdsNewEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAdsOpenEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAdsOpenEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgAdsRefreshEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAdsRefreshEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgBusy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgBusy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCampaignDeleteEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCampaignDeleteEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCampaignEditEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCampaignEditEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCampaignNewEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCampaignNewEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCampaignOpenEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCampaignOpenEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCampaignRefreshEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCampaignRefreshEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgClose() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgClose", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgCollapse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgCollapse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgDeSelectAllEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDeSelectAllEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgIxvafenLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgIxvafenLogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgExitEnable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgExitEnable", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgExpand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgExpand", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgForum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgForum", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgGoTo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgGoTo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgHelpEnable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgHelpEnable", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgInvertSelectionEnable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgInvertSelectionEnable", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgLock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgLock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgMonitor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgMonitor", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgNotBusy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgNotBusy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgOK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgPostHistoryEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgPostHistoryEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRefreshEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRefreshEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRepositoryDeleteEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRepositoryDeleteEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRepositoryEditEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRepositoryEditEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRepositoryNewEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRepositoryNewEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRepositoryOpenEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRepositoryOpenEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgRepositoryRefreshEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgRepositoryRefreshEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgSave_Exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSave_Exit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgSaveEn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSaveEn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgSecurityLock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSecurityLock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgSelectAllEnable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSelectAllEnable", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgSkype() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSkype", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgUser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgUser", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgView() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgView", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property imgVisitSites() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgVisitSites", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property lnkLocationMap() As String
            Get
                Return ResourceManager.GetString("lnkLocationMap", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgboxConfirmTitle() As String
            Get
                Return ResourceManager.GetString("msgboxConfirmTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgboxErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgboxErrorTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgboxWarningTitle() As String
            Get
                Return ResourceManager.GetString("msgboxWarningTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgConfirmDelete() As String
            Get
                Return ResourceManager.GetString("msgConfirmDelete", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgConfirmEnqueueCampaign() As String
            Get
                Return ResourceManager.GetString("msgConfirmEnqueueCampaign", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgConfirmStartCampaign() As String
            Get
                Return ResourceManager.GetString("msgConfirmStartCampaign", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgEmailSent() As String
            Get
                Return ResourceManager.GetString("msgEmailSent", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgError24HrFormat() As String
            Get
                Return ResourceManager.GetString("msgError24HrFormat", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorAdDate() As String
            Get
                Return ResourceManager.GetString("msgErrorAdDate", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorBadData() As String
            Get
                Return ResourceManager.GetString("msgErrorBadData", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorCampaignDate() As String
            Get
                Return ResourceManager.GetString("msgErrorCampaignDate", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorCampaignStillLoading() As String
            Get
                Return ResourceManager.GetString("msgErrorCampaignStillLoading", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorCampaignTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorCampaignTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorEmail() As String
            Get
                Return ResourceManager.GetString("msgErrorEmail", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorEmptyField() As String
            Get
                Return ResourceManager.GetString("msgErrorEmptyField", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorIncorrectPassword() As String
            Get
                Return ResourceManager.GetString("msgErrorIncorrectPassword", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorIncorrectUsername() As String
            Get
                Return ResourceManager.GetString("msgErrorIncorrectUsername", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorLoadAccount() As String
            Get
                Return ResourceManager.GetString("msgErrorLoadAccount", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorLoadCampaign() As String
            Get
                Return ResourceManager.GetString("msgErrorLoadCampaign", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorLoadCampaignSites() As String
            Get
                Return ResourceManager.GetString("msgErrorLoadCampaignSites", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorNotActive() As String
            Get
                Return ResourceManager.GetString("msgErrorNotActive", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorNumericOnly() As String
            Get
                Return ResourceManager.GetString("msgErrorNumericOnly", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorPwd() As String
            Get
                Return ResourceManager.GetString("msgErrorPwd", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorRepoEmpty() As String
            Get
                Return ResourceManager.GetString("msgErrorRepoEmpty", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorRepoNameDuplicate() As String
            Get
                Return ResourceManager.GetString("msgErrorRepoNameDuplicate", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorSiteDown() As String
            Get
                Return ResourceManager.GetString("msgErrorSiteDown", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorValidationOK() As String
            Get
                Return ResourceManager.GetString("msgErrorValidationOK", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgErrorYouTube() As String
            Get
                Return ResourceManager.GetString("msgErrorYouTube", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgRepoNotExist() As String
            Get
                Return ResourceManager.GetString("msgRepoNotExist", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property msgTrialPeriod() As String
            Get
                Return ResourceManager.GetString("msgTrialPeriod", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountAntiSpam() As String
            Get
                Return ResourceManager.GetString("tooltipAccountAntiSpam", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountAsAgent() As String
            Get
                Return ResourceManager.GetString("tooltipAccountAsAgent", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountEmail() As String
            Get
                Return ResourceManager.GetString("tooltipAccountEmail", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountFName() As String
            Get
                Return ResourceManager.GetString("tooltipAccountFName", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountHideEmail() As String
            Get
                Return ResourceManager.GetString("tooltipAccountHideEmail", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountLName() As String
            Get
                Return ResourceManager.GetString("tooltipAccountLName", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountPhone() As String
            Get
                Return ResourceManager.GetString("tooltipAccountPhone", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountPwd() As String
            Get
                Return ResourceManager.GetString("tooltipAccountPwd", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountReceiveSMS() As String
            Get
                Return ResourceManager.GetString("tooltipAccountReceiveSMS", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAccountSkype() As String
            Get
                Return ResourceManager.GetString("tooltipAccountSkype", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdAge() As String
            Get
                Return ResourceManager.GetString("tooltipAdAge", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdBedrooms() As String
            Get
                Return ResourceManager.GetString("tooltipAdBedrooms", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdContractType() As String
            Get
                Return ResourceManager.GetString("tooltipAdContractType", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdCouples() As String
            Get
                Return ResourceManager.GetString("tooltipAdCouples", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdDateAvailable() As String
            Get
                Return ResourceManager.GetString("tooltipAdDateAvailable", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdDateEnd() As String
            Get
                Return ResourceManager.GetString("tooltipAdDateEnd", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdDescription() As String
            Get
                Return ResourceManager.GetString("tooltipAdDescription", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdHouseType() As String
            Get
                Return ResourceManager.GetString("tooltipAdHouseType", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdInsertRepo() As String
            Get
                Return ResourceManager.GetString("tooltipAdInsertRepo", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdLinkPostCode() As String
            Get
                Return ResourceManager.GetString("tooltipAdLinkPostCode", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdLocation() As String
            Get
                Return ResourceManager.GetString("tooltipAdLocation", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdPrice() As String
            Get
                Return ResourceManager.GetString("tooltipAdPrice", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdPriceFreq() As String
            Get
                Return ResourceManager.GetString("tooltipAdPriceFreq", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdRepository() As String
            Get
                Return ResourceManager.GetString("tooltipAdRepository", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdRoomType() As String
            Get
                Return ResourceManager.GetString("tooltipAdRoomType", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdTitle() As String
            Get
                Return ResourceManager.GetString("tooltipAdTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipAdYouTube() As String
            Get
                Return ResourceManager.GetString("tooltipAdYouTube", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignAccountsList() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignAccountsList", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignAdsList() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignAdsList", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignCatTree() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignCatTree", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignCollapseCategories() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignCollapseCategories", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignCollapseRegions() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignCollapseRegions", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignDescription() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignDescription", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignEndDate() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignEndDate", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignExpandCategories() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignExpandCategories", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignExpandRegions() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignExpandRegions", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignIntervalsBtwPosts() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignIntervalsBtwPosts", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignLoadCatProgress() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignLoadCatProgress", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignRefreshCategories() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignRefreshCategories", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignRegionsTree() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignRegionsTree", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignSchedule() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignSchedule", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignStartDate() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignStartDate", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignSubmissionTime() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignSubmissionTime", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignTitle() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipCampaignViewCatForRegions() As String
            Get
                Return ResourceManager.GetString("tooltipCampaignViewCatForRegions", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipExit() As String
            Get
                Return ResourceManager.GetString("tooltipExit", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipRepositoryAddItem() As String
            Get
                Return ResourceManager.GetString("tooltipRepositoryAddItem", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipRepositoryDeleteItem() As String
            Get
                Return ResourceManager.GetString("tooltipRepositoryDeleteItem", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipRepositoryItem() As String
            Get
                Return ResourceManager.GetString("tooltipRepositoryItem", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipRepositoryKeywordsList() As String
            Get
                Return ResourceManager.GetString("tooltipRepositoryKeywordsList", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipRepositoryName() As String
            Get
                Return ResourceManager.GetString("tooltipRepositoryName", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipSave() As String
            Get
                Return ResourceManager.GetString("tooltipSave", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property tooltipSaveAdd() As String
            Get
                Return ResourceManager.GetString("tooltipSaveAdd", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend ReadOnly Property txtYouTubeURL() As String
            Get
                Return ResourceManager.GetString("txtYouTubeURL", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

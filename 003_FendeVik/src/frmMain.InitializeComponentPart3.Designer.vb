Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim GridLevelNode9 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        '
        'BarButtonItemCommunityMigrate
        '
        Me.BarButtonItemCommunityMigrate.Enabled = False
        Me.BarButtonItemCommunityMigrate.Id = 152
        Me.BarButtonItemCommunityMigrate.ImageOptions.Image = CType(resources.GetObject("BarButtonItemCommunityMigrate.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemCommunityMigrate.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemCommunityMigrate.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemCommunityMigrate.LargeWidth = 80
        Me.BarButtonItemCommunityMigrate.Name = "BarButtonItemCommunityMigrate"
        Me.BarButtonItemCommunityMigrate.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'bbiManageRolePermissions
        '
        Me.bbiManageRolePermissions.Caption = "Role Permissions"
        Me.bbiManageRolePermissions.Id = 155
        Me.bbiManageRolePermissions.ImageOptions.Image = CType(resources.GetObject("bbiManageRolePermissions.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiManageRolePermissions.ImageOptions.LargeImage = CType(resources.GetObject("bbiManageRolePermissions.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiManageRolePermissions.Name = "bbiManageRolePermissions"
        '
        'bbiStoredProcMigrate
        '
        Me.bbiStoredProcMigrate.Caption = "Migrate"
        Me.bbiStoredProcMigrate.Id = 153
        Me.bbiStoredProcMigrate.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcMigrate.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcMigrate.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcMigrate.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcMigrate.LargeWidth = 80
        Me.bbiStoredProcMigrate.Name = "bbiStoredProcMigrate"
        '
        'bbiStoredProcNew
        '
        Me.bbiStoredProcNew.Caption = "New Stored Proc"
        Me.bbiStoredProcNew.Id = 154
        Me.bbiStoredProcNew.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcNew.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcNew.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcNew.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcNew.LargeWidth = 80
        Me.bbiStoredProcNew.Name = "bbiStoredProcNew"
        '
        'bbiStoredProcEdit
        '
        Me.bbiStoredProcEdit.Caption = "Edit Stored Proc"
        Me.bbiStoredProcEdit.Id = 155
        Me.bbiStoredProcEdit.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcEdit.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcEdit.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcEdit.LargeWidth = 80
        Me.bbiStoredProcEdit.Name = "bbiStoredProcEdit"
        '
        'bbiStoredProcDelete
        '
        Me.bbiStoredProcDelete.Caption = "Delete Stored Proc"
        Me.bbiStoredProcDelete.Id = 156
        Me.bbiStoredProcDelete.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcDelete.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcDelete.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcDelete.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcDelete.LargeWidth = 80
        Me.bbiStoredProcDelete.Name = "bbiStoredProcDelete"
        '
        'bbiStoredProcAddToDB
        '
        Me.bbiStoredProcAddToDB.Caption = "Add Stored Proc to DB"
        Me.bbiStoredProcAddToDB.Id = 157
        Me.bbiStoredProcAddToDB.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcAddToDB.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcAddToDB.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcAddToDB.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcAddToDB.LargeWidth = 80
        Me.bbiStoredProcAddToDB.Name = "bbiStoredProcAddToDB"
        '
        'bbiStoredProcRefresh
        '
        Me.bbiStoredProcRefresh.Caption = "Refresh"
        Me.bbiStoredProcRefresh.Id = 158
        Me.bbiStoredProcRefresh.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcRefresh.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcRefresh.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcRefresh.LargeWidth = 80
        Me.bbiStoredProcRefresh.Name = "bbiStoredProcRefresh"
        '
        'bbiStoredProcCopy
        '
        Me.bbiStoredProcCopy.Caption = "Copy Stored Proc"
        Me.bbiStoredProcCopy.Id = 159
        Me.bbiStoredProcCopy.ImageOptions.Image = CType(resources.GetObject("bbiStoredProcCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiStoredProcCopy.ImageOptions.LargeImage = CType(resources.GetObject("bbiStoredProcCopy.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiStoredProcCopy.LargeWidth = 80
        Me.bbiStoredProcCopy.Name = "bbiStoredProcCopy"
        '
        'BarButtonItemDeleteCustomDashboard
        '
        Me.BarButtonItemDeleteCustomDashboard.Caption = "Delete Custom Dashboard"
        Me.BarButtonItemDeleteCustomDashboard.Id = 160
        Me.BarButtonItemDeleteCustomDashboard.ImageOptions.Image = CType(resources.GetObject("BarButtonItemDeleteCustomDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemDeleteCustomDashboard.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemDeleteCustomDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemDeleteCustomDashboard.LargeWidth = 80
        Me.BarButtonItemDeleteCustomDashboard.Name = "BarButtonItemDeleteCustomDashboard"
        '
        'BarButtonItemDeleteCommunityDashboard
        '
        Me.BarButtonItemDeleteCommunityDashboard.Caption = "Delete Dashboard"
        Me.BarButtonItemDeleteCommunityDashboard.Enabled = False
        Me.BarButtonItemDeleteCommunityDashboard.Id = 162
        Me.BarButtonItemDeleteCommunityDashboard.ImageOptions.Image = CType(resources.GetObject("BarButtonItemDeleteCommunityDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemDeleteCommunityDashboard.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemDeleteCommunityDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemDeleteCommunityDashboard.LargeWidth = 80
        Me.BarButtonItemDeleteCommunityDashboard.Name = "BarButtonItemDeleteCommunityDashboard"
        Me.BarButtonItemDeleteCommunityDashboard.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButtonItemCustomDashboardCopy
        '
        Me.BarButtonItemCustomDashboardCopy.Caption = "Copy Custom Dashboard"
        Me.BarButtonItemCustomDashboardCopy.Id = 167
        Me.BarButtonItemCustomDashboardCopy.ImageOptions.Image = CType(resources.GetObject("BarButtonItemCustomDashboardCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItemCustomDashboardCopy.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItemCustomDashboardCopy.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItemCustomDashboardCopy.LargeWidth = 80
        Me.BarButtonItemCustomDashboardCopy.Name = "BarButtonItemCustomDashboardCopy"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "Home"
        Me.BarButtonItem20.Id = 170
        Me.BarButtonItem20.ImageOptions.Image = CType(resources.GetObject("BarButtonItem20.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem20.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem20.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'bbiRefreshHomeDashboard
        '
        Me.bbiRefreshHomeDashboard.Caption = "Refresh Dashboard"
        Me.bbiRefreshHomeDashboard.Id = 171
        Me.bbiRefreshHomeDashboard.ImageOptions.Image = CType(resources.GetObject("bbiRefreshHomeDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiRefreshHomeDashboard.ImageOptions.LargeImage = CType(resources.GetObject("bbiRefreshHomeDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiRefreshHomeDashboard.Name = "bbiRefreshHomeDashboard"
        '
        'bbiViewDashboardHome
        '
        Me.bbiViewDashboardHome.Caption = "View Dashboard"
        Me.bbiViewDashboardHome.Id = 172
        Me.bbiViewDashboardHome.ImageOptions.LargeImage = My.Resources.Resources._1404126069_255874
        Me.bbiViewDashboardHome.Name = "bbiViewDashboardHome"
        '
        'bbiRefreshHome
        '
        Me.bbiRefreshHome.Caption = "Refresh"
        Me.bbiRefreshHome.Id = 174
        Me.bbiRefreshHome.ImageOptions.Image = CType(resources.GetObject("bbiRefreshHome.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiRefreshHome.ImageOptions.LargeImage = CType(resources.GetObject("bbiRefreshHome.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiRefreshHome.Name = "bbiRefreshHome"
        '
        'bbiClearHome
        '
        Me.bbiClearHome.Caption = "Clear Default Dashboard"
        Me.bbiClearHome.Id = 176
        Me.bbiClearHome.ImageOptions.Image = CType(resources.GetObject("bbiClearHome.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiClearHome.ImageOptions.LargeImage = CType(resources.GetObject("bbiClearHome.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiClearHome.Name = "bbiClearHome"
        '
        'txtRefreshTimeBar
        '
        Me.txtRefreshTimeBar.Caption = "(Minutes)"
        Me.txtRefreshTimeBar.Edit = Me.txtRefreshTime
        Me.txtRefreshTimeBar.Id = 180
        Me.txtRefreshTimeBar.Name = "txtRefreshTimeBar"
        '
        'txtRefreshTime
        '
        Me.txtRefreshTime.AutoHeight = False
        Me.txtRefreshTime.Name = "txtRefreshTime"
        Me.txtRefreshTime.NullText = "5"
        '
        'chkAutoRefreshBar
        '
        Me.chkAutoRefreshBar.Caption = "Auto Refresh?"
        Me.chkAutoRefreshBar.Edit = Me.chkAutoRefresh
        Me.chkAutoRefreshBar.Id = 181
        Me.chkAutoRefreshBar.Name = "chkAutoRefreshBar"
        '
        'chkAutoRefresh
        '
        Me.chkAutoRefresh.AutoHeight = False
        Me.chkAutoRefresh.Name = "chkAutoRefresh"
        Me.chkAutoRefresh.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'PurchaseBtn
        '
        Me.PurchaseBtn.Caption = "Snapshot Subscription"
        Me.PurchaseBtn.Id = 182
        Me.PurchaseBtn.ImageOptions.Image = CType(resources.GetObject("PurchaseBtn.ImageOptions.Image"), System.Drawing.Image)
        Me.PurchaseBtn.ImageOptions.LargeImage = CType(resources.GetObject("PurchaseBtn.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.PurchaseBtn.Name = "PurchaseBtn"
        Me.PurchaseBtn.SmallWithTextWidth = 500
        '
        'rpHome
        '
        Me.rpHome.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup33, Me.RibbonPageGroup34})
        Me.rpHome.Name = "rpHome"
        Me.rpHome.Text = "Home"
        '
        'RibbonPageGroup33
        '
        Me.RibbonPageGroup33.AllowTextClipping = False
        Me.RibbonPageGroup33.ItemLinks.Add(Me.bbiRefreshHomeDashboard)
        Me.RibbonPageGroup33.ItemLinks.Add(Me.chkAutoRefreshBar)
        Me.RibbonPageGroup33.ItemLinks.Add(Me.txtRefreshTimeBar)
        Me.RibbonPageGroup33.Name = "RibbonPageGroup33"
        Me.RibbonPageGroup33.ShowCaptionButton = False
        Me.RibbonPageGroup33.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.RibbonPageGroup33.Text = "Home"
        '
        'RibbonPageGroup34
        '
        Me.RibbonPageGroup34.AllowTextClipping = False
        Me.RibbonPageGroup34.ItemLinks.Add(Me.bbiClearHome)
        Me.RibbonPageGroup34.Name = "RibbonPageGroup34"
        Me.RibbonPageGroup34.ShowCaptionButton = False
        Me.RibbonPageGroup34.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.RibbonPageGroup34.Text = "Clear"
        '
        'rpDashboards
        '
        Me.rpDashboards.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup6, Me.rpgDFavorites, Me.rpgDCategories, Me.RibbonPageGroup9, Me.RibbonPageGroupCommunityMigrate})
        Me.rpDashboards.Name = "rpDashboards"
        Me.rpDashboards.Text = "Community Dashboards"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.AllowTextClipping = False
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiNewDashboard)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiEditDashboard)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiViewDashboard)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem5)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem17)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItemDeleteCommunityDashboard)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ShowCaptionButton = False
        Me.RibbonPageGroup6.Text = "Dashboards"
        '
        'rpgDFavorites
        '
        Me.rpgDFavorites.AllowTextClipping = False
        Me.rpgDFavorites.ItemLinks.Add(Me.BarButtonItem25)
        Me.rpgDFavorites.Name = "rpgDFavorites"
        Me.rpgDFavorites.ShowCaptionButton = False
        Me.rpgDFavorites.Text = "Favorites"
        Me.rpgDFavorites.Visible = False
        '
        'rpgDCategories
        '
        Me.rpgDCategories.AllowTextClipping = False
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDALL)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDGeneralLedger)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDInventory)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDSales)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDPurchasing)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDJobCosting)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDAssembly)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDLabour)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDIncidents)
        Me.rpgDCategories.ItemLinks.Add(Me.bbiDService)
        Me.rpgDCategories.Name = "rpgDCategories"
        Me.rpgDCategories.Text = "Categories"
        Me.rpgDCategories.Visible = False
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.AllowTextClipping = False
        Me.RibbonPageGroup9.ItemLinks.Add(Me.bbiRefreshDashboards)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.ShowCaptionButton = False
        Me.RibbonPageGroup9.Text = "Refresh"
        '
        'RibbonPageGroupCommunityMigrate
        '
        Me.RibbonPageGroupCommunityMigrate.Enabled = False
        Me.RibbonPageGroupCommunityMigrate.ItemLinks.Add(Me.BarButtonItemCommunityMigrate)
        Me.RibbonPageGroupCommunityMigrate.Name = "RibbonPageGroupCommunityMigrate"
        Me.RibbonPageGroupCommunityMigrate.ShowCaptionButton = False
        Me.RibbonPageGroupCommunityMigrate.Text = "Migrate"
        Me.RibbonPageGroupCommunityMigrate.Visible = False
        '
        'rpCustomDashboards
        '
        Me.rpCustomDashboards.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5, Me.RibbonPageGroup17, Me.RibbonPageGroup16, Me.RibbonPageGroup1, Me.RibbonPageGroup29})
        Me.rpCustomDashboards.Name = "rpCustomDashboards"
        Me.rpCustomDashboards.Text = "Custom Dashboards"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.AllowTextClipping = False
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiNewCustomDashboard)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiEditCustomDashboard)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItemDeleteCustomDashboard)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiViewCustomDashboard)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItemCustomDashboardCopy)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Custom Dashboards"
        '
        'RibbonPageGroup17
        '
        Me.RibbonPageGroup17.ItemLinks.Add(Me.BarButtonItem24)
        Me.RibbonPageGroup17.Name = "RibbonPageGroup17"
        Me.RibbonPageGroup17.ShowCaptionButton = False
        Me.RibbonPageGroup17.Text = "Favorites"
        Me.RibbonPageGroup17.Visible = False
        '
        'RibbonPageGroup16
        '
        Me.RibbonPageGroup16.AllowTextClipping = False
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDALL)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDGeneralLedger)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDInventory)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDSales)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDPurchasing)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDJobCosting)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDAssembly)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDLabour)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDIncidents)
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bbiCDService)
        Me.RibbonPageGroup16.Name = "RibbonPageGroup16"
        Me.RibbonPageGroup16.Text = "Categories"
        Me.RibbonPageGroup16.Visible = False
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.AllowTextClipping = False
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiCustomDashboardRefresh)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Refresh"
        '
        'RibbonPageGroup29
        '
        Me.RibbonPageGroup29.AllowTextClipping = False
        Me.RibbonPageGroup29.ItemLinks.Add(Me.BarButtonItem18)
        Me.RibbonPageGroup29.Name = "RibbonPageGroup29"
        Me.RibbonPageGroup29.ShowCaptionButton = False
        Me.RibbonPageGroup29.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.RibbonPageGroup29.Text = "Migrate"
        '
        'rpFavoriteDashboards
        '
        Me.rpFavoriteDashboards.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup18, Me.RibbonPageGroup20, Me.RibbonPageGroup21})
        Me.rpFavoriteDashboards.Name = "rpFavoriteDashboards"
        Me.rpFavoriteDashboards.Text = "Favorite Dashboards"
        '
        'RibbonPageGroup18
        '
        Me.RibbonPageGroup18.AllowTextClipping = False
        Me.RibbonPageGroup18.ItemLinks.Add(Me.bbiFavoriteDashboardViewDashboard)
        Me.RibbonPageGroup18.Name = "RibbonPageGroup18"
        Me.RibbonPageGroup18.ShowCaptionButton = False
        Me.RibbonPageGroup18.Text = "Favorite Dashboards"
        Me.RibbonPageGroup18.Visible = False
        '
        'RibbonPageGroup20
        '
        Me.RibbonPageGroup20.AllowTextClipping = False
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsAllDashboards)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsGeneralLedger)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsInventory)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsSales)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsPurchasing)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsJobCosting)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsAssemblyBOM)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsLabour)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsIncidentsCRM)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.bbiFavoriteDashboardsService)
        Me.RibbonPageGroup20.Name = "RibbonPageGroup20"
        Me.RibbonPageGroup20.ShowCaptionButton = False
        Me.RibbonPageGroup20.Text = "Categories"
        Me.RibbonPageGroup20.Visible = False
        '
        'RibbonPageGroup21
        '
        Me.RibbonPageGroup21.AllowTextClipping = False
        Me.RibbonPageGroup21.ItemLinks.Add(Me.bbiFavoriteDashboardsRefresh)
        Me.RibbonPageGroup21.Name = "RibbonPageGroup21"
        Me.RibbonPageGroup21.ShowCaptionButton = False
        Me.RibbonPageGroup21.Text = "Refresh"
        '
        'rpReports
        '
        Me.rpReports.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup7, Me.RibbonPageGroup25, Me.RibbonPageGroup26, Me.RibbonPageGroup8})
        Me.rpReports.Name = "rpReports"
        Me.rpReports.Text = "Community Reports"
        Me.rpReports.Visible = False
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.AllowTextClipping = False
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bbiNewReport)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bbiEditReport)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bbiViewReport)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.BarButtonItem4)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.ShowCaptionButton = False
        Me.RibbonPageGroup7.Text = "Reports"
        '
        'RibbonPageGroup25
        '
        Me.RibbonPageGroup25.AllowTextClipping = False
        Me.RibbonPageGroup25.ItemLinks.Add(Me.BarButtonItem30)
        Me.RibbonPageGroup25.Name = "RibbonPageGroup25"
        Me.RibbonPageGroup25.ShowCaptionButton = False
        Me.RibbonPageGroup25.Text = "Favorites"
        '
        'RibbonPageGroup26
        '
        Me.RibbonPageGroup26.AllowTextClipping = False
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRALL)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRGeneralLedger)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRInventory)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRSales)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRPurchasing)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRJobCosting)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRAssemblyBOM)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRLabour)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRIncidentsCRM)
        Me.RibbonPageGroup26.ItemLinks.Add(Me.bbiRService)
        Me.RibbonPageGroup26.Name = "RibbonPageGroup26"
        Me.RibbonPageGroup26.ShowCaptionButton = False
        Me.RibbonPageGroup26.Text = "Categories"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.AllowTextClipping = False
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bbiRefreshReportList)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Refresh"
        '
        'rpCustomReports
        '
        Me.rpCustomReports.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4, Me.RibbonPageGroup27, Me.RibbonPageGroup28, Me.RibbonPageGroup3})
        Me.rpCustomReports.Name = "rpCustomReports"
        Me.rpCustomReports.Text = "Customer Reports"
        Me.rpCustomReports.Visible = False
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.AllowTextClipping = False
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiNewCustomReport)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiEditCustomReport)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiViewCustomReport)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Customer Reports"
        '
        'RibbonPageGroup27
        '
        Me.RibbonPageGroup27.AllowTextClipping = False
        Me.RibbonPageGroup27.ItemLinks.Add(Me.BarButtonItem41)
        Me.RibbonPageGroup27.Name = "RibbonPageGroup27"
        Me.RibbonPageGroup27.ShowCaptionButton = False
        Me.RibbonPageGroup27.Text = "Favorites"
        '
        'RibbonPageGroup28
        '
        Me.RibbonPageGroup28.AllowTextClipping = False
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRAll)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRGeneralLedger)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRInventory)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRSales)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRPurchasing)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRJobCosting)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRAssemblyBOM)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRLabour)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRIncidentsCRM)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.bbiCRService)
        Me.RibbonPageGroup28.Name = "RibbonPageGroup28"
        Me.RibbonPageGroup28.ShowCaptionButton = False
        Me.RibbonPageGroup28.Text = "Categories"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.AllowTextClipping = False
        Me.RibbonPageGroup3.ItemLinks.Add(Me.bbiRefreshCustomerReportList)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ShowCaptionButton = False
        Me.RibbonPageGroup3.Text = "Refresh"
        '
        'rpFavoriteReports
        '
        Me.rpFavoriteReports.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup22, Me.RibbonPageGroup23, Me.RibbonPageGroup24})
        Me.rpFavoriteReports.Name = "rpFavoriteReports"
        Me.rpFavoriteReports.Text = "Favorite Reports"
        Me.rpFavoriteReports.Visible = False
        '
        'RibbonPageGroup22
        '
        Me.RibbonPageGroup22.AllowTextClipping = False
        Me.RibbonPageGroup22.ItemLinks.Add(Me.BarButtonItem14)
        Me.RibbonPageGroup22.Name = "RibbonPageGroup22"
        Me.RibbonPageGroup22.ShowCaptionButton = False
        Me.RibbonPageGroup22.Text = "Favorite Reports"
        '
        'RibbonPageGroup23
        '
        Me.RibbonPageGroup23.AllowTextClipping = False
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRAll)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRGeneralLedger)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRInventory)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRSales)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRPurchasing)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRJobCosting)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRAssemblyBOM)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRLabour)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRIncidentsCRM)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.bbiFRService)
        Me.RibbonPageGroup23.Name = "RibbonPageGroup23"
        Me.RibbonPageGroup23.ShowCaptionButton = False
        Me.RibbonPageGroup23.Text = "Categories"
        '
        'RibbonPageGroup24
        '
        Me.RibbonPageGroup24.AllowTextClipping = False
        Me.RibbonPageGroup24.ItemLinks.Add(Me.BarButtonItem15)
        Me.RibbonPageGroup24.Name = "RibbonPageGroup24"
        Me.RibbonPageGroup24.ShowCaptionButton = False
        Me.RibbonPageGroup24.Text = "Refresh"
        '
        'rpDatabaseViews
        '
        Me.rpDatabaseViews.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup10, Me.RibbonPageGroup30})
        Me.rpDatabaseViews.Name = "rpDatabaseViews"
        Me.rpDatabaseViews.Text = "Database Views"
        Me.rpDatabaseViews.Visible = False
        '
        'RibbonPageGroup10
        '
        Me.RibbonPageGroup10.Enabled = False
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem6)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem7)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem11)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItemViewsRefresh)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItemViewsCopy)
        Me.RibbonPageGroup10.Name = "RibbonPageGroup10"
        Me.RibbonPageGroup10.ShowCaptionButton = False
        Me.RibbonPageGroup10.Text = "Maintenance"
        Me.RibbonPageGroup10.Visible = False
        '
        'RibbonPageGroup30
        '
        Me.RibbonPageGroup30.AllowTextClipping = False
        Me.RibbonPageGroup30.ItemLinks.Add(Me.BarButtonItemMigrateView)
        Me.RibbonPageGroup30.Name = "RibbonPageGroup30"
        Me.RibbonPageGroup30.ShowCaptionButton = False
        Me.RibbonPageGroup30.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.RibbonPageGroup30.Text = "Migrate"
        '
        'rpDatabaseStoredProcs
        '
        Me.rpDatabaseStoredProcs.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup31, Me.RibbonPageGroup32})
        Me.rpDatabaseStoredProcs.Name = "rpDatabaseStoredProcs"
        Me.rpDatabaseStoredProcs.Text = "Database Stored Procedures"
        Me.rpDatabaseStoredProcs.Visible = False
        '
        'RibbonPageGroup31
        '
        Me.RibbonPageGroup31.AllowTextClipping = False
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcNew)
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcEdit)
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcDelete)
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcAddToDB)
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcRefresh)
        Me.RibbonPageGroup31.ItemLinks.Add(Me.bbiStoredProcCopy)
        Me.RibbonPageGroup31.Name = "RibbonPageGroup31"
        Me.RibbonPageGroup31.ShowCaptionButton = False
        Me.RibbonPageGroup31.Text = "Maintenance"
        '
        'RibbonPageGroup32
        '
        Me.RibbonPageGroup32.AllowTextClipping = False
        Me.RibbonPageGroup32.ItemLinks.Add(Me.bbiStoredProcMigrate)
        Me.RibbonPageGroup32.Name = "RibbonPageGroup32"
        Me.RibbonPageGroup32.ShowCaptionButton = False
        Me.RibbonPageGroup32.Text = "Migrate"
        '
        'rpProductVersions
        '
        Me.rpProductVersions.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup11})
        Me.rpProductVersions.Name = "rpProductVersions"
        Me.rpProductVersions.Text = "Product Versions"
        Me.rpProductVersions.Visible = False
        '
        'RibbonPageGroup11
        '
        Me.RibbonPageGroup11.AllowTextClipping = False
        Me.RibbonPageGroup11.Enabled = False
        Me.RibbonPageGroup11.ItemLinks.Add(Me.bbiAddProductVersion)
        Me.RibbonPageGroup11.Name = "RibbonPageGroup11"
        Me.RibbonPageGroup11.ShowCaptionButton = False
        Me.RibbonPageGroup11.Text = "Product Version Maintenance"
        Me.RibbonPageGroup11.Visible = False
        '
        'rpCustomers
        '
        Me.rpCustomers.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgCustomers})
        Me.rpCustomers.Name = "rpCustomers"
        Me.rpCustomers.Text = "Customers"
        Me.rpCustomers.Visible = False
        '
        'rpgCustomers
        '
        Me.rpgCustomers.AllowTextClipping = False
        Me.rpgCustomers.ItemLinks.Add(Me.bbiAddCustomer)
        Me.rpgCustomers.ItemLinks.Add(Me.bbiEditCustomer)
        Me.rpgCustomers.ItemLinks.Add(Me.bbiGenerateLicenceFile)
        Me.rpgCustomers.ItemLinks.Add(Me.bbiCopyCustomerNameAndSerialClipboard)
        Me.rpgCustomers.ItemLinks.Add(Me.bbiGenerateLicenceEmail)
        Me.rpgCustomers.ItemLinks.Add(Me.BarButtonItem16)
        Me.rpgCustomers.Name = "rpgCustomers"
        Me.rpgCustomers.ShowCaptionButton = False
        Me.rpgCustomers.Text = "Customers"
        '
        'rpSettings
        '
        Me.rpSettings.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup13, Me.rpgGeneral, Me.RibbonPageGroup15, Me.RibbonPageGroup12, Me.rpgSettingsOther, Me.RibbonPageGroup35})
        Me.rpSettings.Name = "rpSettings"
        Me.rpSettings.Text = "Settings"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiUpdateSnapshotDB)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiUpdateBusSysDB)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiCustomConnectionStrings)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Settings"
        '
        'RibbonPageGroup13
        '
        Me.RibbonPageGroup13.ItemLinks.Add(Me.bbiManageRolePermissions)
        Me.RibbonPageGroup13.ItemLinks.Add(Me.bbiManagePermissions)
        Me.RibbonPageGroup13.ItemLinks.Add(Me.bbiManageLogins)
        Me.RibbonPageGroup13.Name = "RibbonPageGroup13"
        Me.RibbonPageGroup13.ShowCaptionButton = False
        Me.RibbonPageGroup13.Text = "User Maintenance"
        '
        'rpgGeneral
        '
        Me.rpgGeneral.AllowTextClipping = False
        Me.rpgGeneral.ItemLinks.Add(Me.bbiViewLicense)
        Me.rpgGeneral.ItemLinks.Add(Me.bbiRequestDashboard)
        Me.rpgGeneral.Name = "rpgGeneral"
        Me.rpgGeneral.ShowCaptionButton = False
        Me.rpgGeneral.Text = "General"
        '
        'RibbonPageGroup15
        '
        Me.RibbonPageGroup15.AllowTextClipping = False
        Me.RibbonPageGroup15.ItemLinks.Add(Me.bbiWebUpdateDashboards)
        Me.RibbonPageGroup15.ItemLinks.Add(Me.bbiWebUpdateReports)
        Me.RibbonPageGroup15.Name = "RibbonPageGroup15"
        Me.RibbonPageGroup15.ShowCaptionButton = False
        Me.RibbonPageGroup15.Text = "Web Update"
        '
        'RibbonPageGroup12
        '
        Me.RibbonPageGroup12.AllowTextClipping = False
        Me.RibbonPageGroup12.ItemLinks.Add(Me.RibbonGalleryBarItemSkinSelector)
        Me.RibbonPageGroup12.Name = "RibbonPageGroup12"
        Me.RibbonPageGroup12.ShowCaptionButton = False
        Me.RibbonPageGroup12.Text = "Application Skins"
        '
        'rpgSettingsOther
        '
        Me.rpgSettingsOther.AllowTextClipping = False
        Me.rpgSettingsOther.Enabled = False
        Me.rpgSettingsOther.ItemLinks.Add(Me.bbiAddToVision)
        Me.rpgSettingsOther.Name = "rpgSettingsOther"
        Me.rpgSettingsOther.ShowCaptionButton = False
        Me.rpgSettingsOther.Text = "Other"
        Me.rpgSettingsOther.Visible = False
        '
        'RibbonPageGroup35
        '
        Me.RibbonPageGroup35.AllowTextClipping = False
        Me.RibbonPageGroup35.ItemLinks.Add(Me.PurchaseBtn)
        Me.RibbonPageGroup35.Name = "RibbonPageGroup35"
        Me.RibbonPageGroup35.ShowCaptionButton = False
        Me.RibbonPageGroup35.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.RibbonPageGroup35.Text = "                                      "
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemPopupContainerEdit1
        '
        Me.RepositoryItemPopupContainerEdit1.AutoHeight = False
        Me.RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem11)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItemProduct)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItemVersion)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem10)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItemDatabaseName)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem8)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItemServerName)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem9)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem2)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItemBusinessSystemDatabase)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 585)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.ribbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1492, 31)
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Database Connection Settings"
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 143)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabpageHome
        Me.XtraTabControl1.Size = New System.Drawing.Size(1492, 442)
        Me.XtraTabControl1.TabIndex = 2
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpageHome, Me.tabpageDashboards, Me.tabpageCustomDashboards, Me.tabpageFavoriteDashboards, Me.tabpageReports, Me.tabpageCustomReports, Me.tabpageFavoriteReports, Me.tabpageDatabaseViews, Me.tabpageDatabaseStoredProcs, Me.tabpageProductVersions, Me.tabpageCustomers, Me.tabpageSettings})
        '
        'tabpageHome
        '
        Me.tabpageHome.Controls.Add(Me.PopupContainerSearch)
        Me.tabpageHome.Controls.Add(Me.LblNoDefault)
        Me.tabpageHome.Controls.Add(Me.HomeDashboardViewer)
        Me.tabpageHome.Name = "tabpageHome"
        Me.tabpageHome.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageHome.Text = "Home"
        '
        'PopupContainerSearch
        '
        Me.PopupContainerSearch.Controls.Add(Me.GridControlDashboardHome)
        Me.PopupContainerSearch.Location = New System.Drawing.Point(1033, 70)
        Me.PopupContainerSearch.Name = "PopupContainerSearch"
        Me.PopupContainerSearch.Size = New System.Drawing.Size(453, 341)
        Me.PopupContainerSearch.TabIndex = 15
        '
        'GridControlDashboardHome
        '
        Me.GridControlDashboardHome.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridControlDashboardHome.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode9.RelationName = "Level1"
        Me.GridControlDashboardHome.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode9})
        Me.GridControlDashboardHome.Location = New System.Drawing.Point(0, 0)
        Me.GridControlDashboardHome.MainView = Me.GridViewDashboardHome
        Me.GridControlDashboardHome.MenuManager = Me.ribbonControl1
        Me.GridControlDashboardHome.Name = "GridControlDashboardHome"
        Me.GridControlDashboardHome.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit9, Me.RepositoryItemCheckEdit14, Me.RepositoryItemCheckEdit15})
        Me.GridControlDashboardHome.Size = New System.Drawing.Size(453, 341)
        Me.GridControlDashboardHome.TabIndex = 10
        Me.GridControlDashboardHome.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDashboardHome})
        '
        'GridViewDashboardHome
        '
        Me.GridViewDashboardHome.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn45, Me.GridColumn46, Me.GridColumn48})
        Me.GridViewDashboardHome.GridControl = Me.GridControlDashboardHome
        Me.GridViewDashboardHome.GroupCount = 1
        Me.GridViewDashboardHome.Name = "GridViewDashboardHome"
        Me.GridViewDashboardHome.OptionsBehavior.Editable = False
        Me.GridViewDashboardHome.OptionsBehavior.ReadOnly = True
        Me.GridViewDashboardHome.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewDashboardHome.OptionsView.ShowDetailButtons = False
        Me.GridViewDashboardHome.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewDashboardHome.OptionsView.ShowGroupedColumns = True
        Me.GridViewDashboardHome.OptionsView.ShowGroupPanel = False
        Me.GridViewDashboardHome.OptionsView.ShowIndicator = False
        Me.GridViewDashboardHome.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn48, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn45, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "Name"
        Me.GridColumn45.FieldName = "DashboardName"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 0
        Me.GridColumn45.Width = 133
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "Description"
        Me.GridColumn46.FieldName = "DashboardDescription"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 1
        Me.GridColumn46.Width = 243
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Category"
        Me.GridColumn48.FieldName = "CategoryName"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.ReadOnly = True
        Me.GridColumn48.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 2
        '
        'RepositoryItemHyperLinkEdit9
        '
        Me.RepositoryItemHyperLinkEdit9.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit9.Name = "RepositoryItemHyperLinkEdit9"
        Me.RepositoryItemHyperLinkEdit9.ReadOnly = True
        Me.RepositoryItemHyperLinkEdit9.SingleClick = True
        Me.RepositoryItemHyperLinkEdit9.StartKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        '
        'RepositoryItemCheckEdit14
        '
        Me.RepositoryItemCheckEdit14.AutoHeight = False
        Me.RepositoryItemCheckEdit14.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit14.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit14.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit14.Name = "RepositoryItemCheckEdit14"
        Me.RepositoryItemCheckEdit14.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'RepositoryItemCheckEdit15
        '
        Me.RepositoryItemCheckEdit15.AutoHeight = False
        Me.RepositoryItemCheckEdit15.Name = "RepositoryItemCheckEdit15"
        '
        'LblNoDefault
        '
        Me.LblNoDefault.Appearance.Options.UseTextOptions = True
        Me.LblNoDefault.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblNoDefault.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LblNoDefault.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblNoDefault.Location = New System.Drawing.Point(0, 0)
        Me.LblNoDefault.Name = "LblNoDefault"
        Me.LblNoDefault.Size = New System.Drawing.Size(1486, 414)
        Me.LblNoDefault.TabIndex = 13
        Me.LblNoDefault.Text = "No Default Dashboard - Please right click on a dashboard and set as the default"
        '
        'HomeDashboardViewer
        '
        Me.HomeDashboardViewer.AllowPrintDashboardItems = True
    End Sub

End Class

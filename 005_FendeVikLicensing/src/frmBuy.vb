''' <summary>
''' Hosts an embedded browser that opens the purchase page, adding the current region's name and the
''' App argument to the query string; the context menu, file drop and browser shortcuts are switched
''' off before navigating.
''' </summary>
Public Class frmBuy

    Public Sub New(ByVal App As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim rg As Globalization.RegionInfo = Globalization.RegionInfo.CurrentRegion

        BuyWebBrowser.IsWebBrowserContextMenuEnabled = False
        BuyWebBrowser.AllowWebBrowserDrop = False
        BuyWebBrowser.WebBrowserShortcutsEnabled = False
        ' The region name comes from the user's regional settings, not from their actual location.
        BuyWebBrowser.Navigate("https://webservice.vendor.example/Purchase/?c=&country=" & rg.Name.ToString() & "&App=" & App)

    End Sub

    Private Sub BuyWebBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles BuyWebBrowser.Navigated

    End Sub

    Private Sub frmBuy_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class

' Stands in for the vendor's Snapshot setup: it installs nothing, it only shows that the update
' downloaded by frmDownloadScreen was started.
Module SnapshotSetup
    Sub Main()
        MessageBox.Show("Snapshot 1.1.0.0 setup (stand-in): nothing is installed.", "Snapshot Setup")
    End Sub
End Module

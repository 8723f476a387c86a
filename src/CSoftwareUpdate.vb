''' <summary>
''' Runs the software update dialog and keeps, in shared state, whether an update install was
''' requested and which local setup file it uses. doProgramUpdateCheck first clears any earlier
''' request. It points the dialog at the version URL from settings when one is configured, then
''' opens it over parentForm. It records the check time only if remote version info was reached, and
''' on OK stores the dialog's setup file as the pending request. Other code reads that request
''' through isProgramUpdateRequested and programUpdater.
''' </summary>
Public Class CSoftwareUpdate
    Private Shared m_bProgramUpdatedRequested As Boolean = False
    Private Shared m_strProgramUpdater As String = ""

    Public Shared Sub clearProgramUpdateRequest()
        m_bProgramUpdatedRequested = False
        m_strProgramUpdater = ""
    End Sub

    Public Shared Sub setProgramUpdateRequest(ByVal value As String)
        m_strProgramUpdater = value
        m_bProgramUpdatedRequested = True
    End Sub

    Public Shared Function isProgramUpdateRequested() As Boolean
        Return m_bProgramUpdatedRequested
    End Function

    Public Shared Function programUpdater() As String
        Return m_strProgramUpdater
    End Function

    Public Shared Function doProgramUpdateCheck(ByVal parentForm As Form, Optional ByVal showDebugInfos As Boolean = False) As DialogResult
        Dim frmSoftwareUpdate As FormSoftwareUpdate = New FormSoftwareUpdate
        Dim dlgResult As DialogResult
        Dim updateSource As String

        frmSoftwareUpdate.ShowDebugInfos = showDebugInfos

        Dim strUpdateURL = mySettings.read_str("Update", "versionURL", "")
        If Not String.IsNullOrEmpty(strUpdateURL) Then
            frmSoftwareUpdate.RemoteVersionInfoFile = strUpdateURL
        End If

        clearProgramUpdateRequest()
        dlgResult = modUtl.openDialog(frmSoftwareUpdate, parentForm)
        parentForm.BringToFront()
        If frmSoftwareUpdate.isRemoteVersionInfoAvailable Then
            mySettings.SetProgramUpdateLastCheck(DateTime.Now)
        End If

        If dlgResult = Windows.Forms.DialogResult.OK Then
            updateSource = frmSoftwareUpdate.LocalSetupExeFile()
            setProgramUpdateRequest(updateSource)
        End If

        Return dlgResult
    End Function
End Class

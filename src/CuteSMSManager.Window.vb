Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler must run first so that m.Result holds the hit-test answer.
        MyBase.WndProc(m)
        'Treat a click on the client area as a click on the caption so the form can be dragged
        If m.Msg = WM_NCHITTEST AndAlso m.Result.ToInt32 = HTCLIENT Then
            m.Result = New IntPtr(HTCAPTION)
        End If
    End Sub

#Region "Event Handlers - OnFormClosing"

    ''' <summary>
    ''' Runs on every close, including when the user declines the prompt, so the cleanup below must
    ''' stay after the cancel path.
    ''' </summary>
    Private Sub CuteSMSManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If fblnIsStartSending = True Then
            If MsgBox("The messages are sending..." & vbCrLf & "Stop it and close the application?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
                ' Only the stop flag is set here; closing goes on, and the device link is shut
                ' below while the send loop may still be checking that flag.
                fblnStopCheck = True
            Else
                ' Cancelling keeps the form open, and the early exit leaves the device link and
                ' the database connection untouched so sending can carry on.
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Only a connected device is told to close, and the reference is cleared after this check.
        If SMS.IsConnected = True Then
            SMS.CloseConnection()
        End If
        SMS = Nothing
        ' Only an open connection is closed here, and the reference is cleared either way.
        If cnOpen.State = ADODB.ObjectStateEnum.adStateOpen Then
            cnOpen.Close()
        End If
        cnOpen = Nothing

        ' Pending window messages are handled before the form finishes closing.
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

End Class

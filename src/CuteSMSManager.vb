' Holds shared state for this partial class: an SMSClass instance, two Boolean flags, a retry
' counter and Win32 hit-test constants.
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ComponentModel.ByteConverter
Imports System.Drawing.Printing
Imports System.Resources
Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Net.Sockets
Imports System.Management

Partial Public Class CuteSMSManager
#Region "General Variable Declaration"
    Dim SMS As New SMSClass
    Dim fblnStopCheck As Boolean
    Dim fblnIsStartSending As Boolean
    Dim fintAutoSendTryCount As Integer
    ''' <summary>
    ''' Win32 hit-test message; HTCAPTION and HTCLIENT are its title-bar and client-area replies.
    ''' </summary>
    Const WM_NCHITTEST As Int32 = &H84
    Const HTCAPTION As Int32 = 2
    Const HTCLIENT As Int32 = 1
#End Region
End Class

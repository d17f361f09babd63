Imports System.Management
Imports Microsoft.Win32
Public Class RegistryClass
    Public Enum RegistryPossibleRoots As Integer
        HKEY_CLASSES_ROOT = 0
        HKEY_CURRENT_CONFIG = 1
        HKEY_CURRENT_USER = 2
        HKEY_DYNDATA = 3
        HKEY_LOCALE_MACHINE = 4
        HKEY_PERFORMANCE_DATA = 5
        HKEY_USERS = 6
    End Enum
    '************************************************ END ENUMS *******************************************
    '************************************************ START DEMO CHECK ************************************
    Function CheckDemoVersion() As Boolean ' used to check if demo version i.e. not registered
        Dim DemoMode As Boolean = True
        Dim testkey As Microsoft.Win32.RegistryKey
        Dim tregKey As String
        testkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("smsmanager", True)
        If testkey Is Nothing Then
            Dim tkey As Microsoft.Win32.RegistryKey
            tkey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("smsmanager")
            tkey.SetValue("name", "")
            tkey.SetValue("Keys", "")
            tkey.Close()
        End If
        Dim x1 As String
        Dim RegNm As String

        RegNm = ReadKeyString("name")
        tregKey = ReadKeyString("Key")
        x1 = TrimAll(GetProcessorID() & GetMotherBoardSerial())

        CuteSMSManager.txtRegisteredCode.Text = x1
        CuteSMSManager.txtRegisterCode.Text = x1
        Dim Ts As String
        Ts = Trim(Encrypt(x1))

        If Ts = Trim(tregKey) Then
            CuteSMSManager.txtRegisterTo.Text = RegNm
            CuteSMSManager.txtRegisterSerial.Text = tregKey
            DemoMode = False
        End If
        CheckDemoVersion = DemoMode
    End Function
    Private Function GetProcessorID() As String
        On Error Resume Next
        Dim oMo As ManagementObject
        Dim str_ProcessorId As String

        Dim oQuery As SelectQuery = New SelectQuery("Win32_Processor")
        Dim oSearch As ManagementObjectSearcher = New ManagementObjectSearcher(oQuery)
        Dim oReturn As ManagementObjectCollection = oSearch.Get()

        ' get processor info
        For Each oMo In oReturn


            str_ProcessorId = oMo.Item("ProcessorId").ToString
            Exit For
        Next
        str_ProcessorId = UCase(Trim(str_ProcessorId) & "M7H81OQ84L6SZ32")
        GetProcessorID = Left(str_ProcessorId, 13)
    End Function
    Private Function GetMotherBoardSerial() As String
        On Error Resume Next
        Dim oMo As ManagementObject
        Dim str_MOSerial As String

        Dim oQuery As SelectQuery = New SelectQuery("Win32_BaseBoard")
        Dim oSearch As ManagementObjectSearcher = New ManagementObjectSearcher(oQuery)
        Dim oReturn As ManagementObjectCollection = oSearch.Get()

        ' get motherboard info
        For Each oMo In oReturn


            str_MOSerial = oMo.Item("SerialNumber").ToString
            Exit For
        Next
        str_MOSerial = UCase(Trim(str_MOSerial) & "3RWPA7J59V3XU1")
        GetMotherBoardSerial = Left(str_MOSerial, 12)
    End Function
    Function ReadKeyString(ByVal value As String) As String
        Try
            Dim ReadObject As Object
            Dim RKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            RKey = RKey.OpenSubKey("smsmanager")
            ReadObject = RKey.GetValue(value)
            RKey.Close()
            Return CType(ReadObject, String)
        Catch ex As Exception

            MessageBox.Show("Error Found..." & vbCrLf _
                            & "Error No : " & Err.Number & vbCrLf _
                            & "Description :" & Err.Description & vbCrLf & vbCrLf _
                            & "Line no : " & Err.Erl & vbCrLf _
                            & "Procedure name : ReadKeyString" & vbCrLf _
                            & "Module name : Register")

        End Try
    End Function
    Function Encrypt(ByVal pString As String) As String
        On Error Resume Next
        Dim cntr As Integer
        Dim passString As String
        Dim tstring As String
        pString = TrimAll(pString)
        pString = Left(pString & "789456321789456321789456321", 25)
        For cntr = 1 To Len(pString)
            passString = passString & Asc(Mid(pString, cntr, 1))
        Next cntr
        pString = Left(passString & "789456321789456321789456321", 25)
        passString = ""
        tstring = pString
        passString = passString & Mid(pString, 7, 1)
        passString = passString & Mid(pString, 16, 1)
        passString = passString & Mid(pString, 4, 1)
        passString = passString & Mid(pString, 8, 1)
        passString = passString & Mid(pString, 2, 1)
        passString = passString & "-"
        passString = passString & Mid(pString, 9, 1)
        passString = passString & Mid(pString, 1, 1)
        passString = passString & Mid(pString, 14, 1)
        passString = passString & Mid(pString, 10, 1)
        passString = passString & Mid(pString, 5, 1)
        passString = passString & "-"
        passString = passString & Mid(pString, 13, 1)
        passString = passString & Mid(pString, 11, 1)
        passString = passString & Mid(pString, 6, 1)
        passString = passString & Mid(pString, 18, 1)
        passString = passString & Mid(pString, 15, 1)
        passString = passString & "-"
        passString = passString & Mid(pString, 20, 1)
        passString = passString & Mid(pString, 3, 1)
        passString = passString & Mid(pString, 17, 1)
        passString = passString & Mid(pString, 12, 1)
        passString = passString & Mid(pString, 19, 1)

        Encrypt = passString

    End Function
    '************************************************ END DEMO CHECK **************************************
    '************************************************ START REG HANDLINGS *********************************
    ' requires the following imports statements
    '     Imports Microsoft.Win32
    Private Function GetRegKey(ByVal lngRoot As RegistryPossibleRoots) As Microsoft.Win32.RegistryKey
        On Error GoTo Err_Deals
        Select Case lngRoot
            Case RegistryPossibleRoots.HKEY_CLASSES_ROOT
                GetRegKey = Registry.ClassesRoot
            Case RegistryPossibleRoots.HKEY_CURRENT_CONFIG
                GetRegKey = Registry.CurrentConfig
            Case RegistryPossibleRoots.HKEY_CURRENT_USER
                GetRegKey = Registry.CurrentUser
            Case RegistryPossibleRoots.HKEY_DYNDATA
                GetRegKey = Registry.DynData
            Case RegistryPossibleRoots.HKEY_LOCALE_MACHINE
                GetRegKey = Registry.LocalMachine
            Case RegistryPossibleRoots.HKEY_PERFORMANCE_DATA
                GetRegKey = Registry.PerformanceData
            Case RegistryPossibleRoots.HKEY_USERS
                GetRegKey = Registry.Users
        End Select
        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop
        On Error Resume Next
        GetRegKey = Nothing
        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)
    End Function

    Function DoesKeyExist(ByVal RootKey As RegistryPossibleRoots, ByVal KeyName As String) As Boolean
        ' If a key opens … it means it exists
        ' if a null object is returned… it means it is not 
        ' there and/or access is denied
        ' returns TRUE if the key exist and access is allowed
        ' otherwise, FALSE

        On Error GoTo Err_Deals
        Dim lRet As Boolean
        Dim tRegKey As Microsoft.Win32.RegistryKey = GetRegKey(RootKey)

        tRegKey = tRegKey.OpenSubKey(KeyName, False)
        If tRegKey Is Nothing Then
            lRet = False
        Else
            lRet = True
        End If
        If Not tRegKey Is Nothing Then
            tRegKey.Close()
            tRegKey = Nothing
        End If
        ' specific to this function
        DoesKeyExist = lRet


        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function
        DoesKeyExist = lRet
        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)
    End Function

    Function CreateKey(ByVal rootkey As RegistryPossibleRoots, ByVal KeyName As String) As Boolean
        ' will implicitly open or create a key
        On Error GoTo Err_Deals
        Dim lRet As Boolean ' will hold whether or not the function succeed or failed

        Dim tRegKey As Microsoft.Win32.RegistryKey = GetRegKey(rootkey)

        tRegKey = tRegKey.CreateSubKey(KeyName)
        If tRegKey Is Nothing Then
            lRet = False
        Else
            lRet = True
        End If
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function
        CreateKey = lRet
        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function

        Err.Clear()
        CreateKey = lRet
    End Function

    Function DeleteKey(ByVal rootkey As RegistryPossibleRoots, ByVal KeyName As String, Optional ByVal AlsoSubKeyDelete As Boolean = False) As Boolean
        ' This can also delete sub keys
        ' however you really can mess up a system with this option
        ' so please take care when using it
        On Error GoTo Err_Deals
        Dim bReturn As Boolean = True ' will hold whether or not the function succeed or failed
        Dim RegKey As Microsoft.Win32.RegistryKey

        RegKey = GetRegKey(rootkey)
        If AlsoSubKeyDelete Then
            RegKey.DeleteSubKeyTree(KeyName)
        Else
            RegKey.DeleteSubKey(KeyName)
        End If

        RegKey.Close()
        RegKey = Nothing
        ' now specific to this function
        DeleteKey = bReturn

        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        RegKey.Close()
        RegKey = Nothing
        ' specific to this function
        DeleteKey = bReturn

        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)

    End Function
    Function GetValue(ByVal lngrootkey As RegistryPossibleRoots, ByVal KeyName As String, ByVal ValueName As String) As String
        On Error GoTo Err_Deals
        Dim lRet As String
        Dim tRegKey As Microsoft.Win32.RegistryKey
        ' verify that the key that we want to read from EXISTs
        If DoesKeyExist(lngrootkey, KeyName) = False Then
            CreateKey(lngrootkey, KeyName)
        End If
        tRegKey = GetRegKey(lngrootkey)
        ' specific to this function
        tRegKey = tRegKey.OpenSubKey(KeyName)
        lRet = tRegKey.GetValue(ValueName, "")
        GetValue = lRet
        lRet = ""

        tRegKey.Close()
        tRegKey = Nothing
        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        lRet = Nothing
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function

        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)
    End Function

    Function CreateValue(ByVal rootkey As RegistryPossibleRoots, ByVal KeyName As String, ByVal ValueName As String, ByVal Value As String) As Boolean
        On Error GoTo Err_Deals
        Dim lRet As Boolean = False
        Dim tRegKey As Microsoft.Win32.RegistryKey
        tRegKey = GetRegKey(rootkey)
        ' open the key
        tRegKey = tRegKey.OpenSubKey(KeyName, True)
        If Not tRegKey Is Nothing Then
            ' set the value
            tRegKey.SetValue(ValueName, Value)
            tRegKey.Flush()
            ' set the function to succeed
            lRet = True
            ' close the key
            tRegKey.Close()
            ' destroy the registrykey
            tRegKey = Nothing
        Else
            ' couldn't open the key,
            ' assume failure
            lRet = False
        End If

        ' return the success/failure
        CreateValue = lRet
        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function
        CreateValue = lRet

        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)
    End Function
    Function DeleteValue(ByVal rootkey As RegistryPossibleRoots, ByVal KeyName As String, ByVal ValueName As String) As Boolean
        On Error GoTo Err_Deals
        Dim lRet As Boolean = False
        Dim tRegKey As Microsoft.Win32.RegistryKey
        tRegKey = GetRegKey(rootkey)
        tRegKey = tRegKey.OpenSubKey(KeyName, True)
        If Not tRegKey Is Nothing Then
            ' delete the value
            tRegKey.DeleteValue(ValueName)
            tRegKey.Flush()
            lRet = True
            tRegKey.Close()
            tRegKey = Nothing
        Else
            lRet = False
        End If

        ' return the success/failure
        DeleteValue = lRet
        Exit Function
Err_Deals:
        Dim ErrV As Integer = Err.Number
        Dim ErrSrc As String = Err.Source
        Dim ErrDesc As String = Err.Description
        ' ignore further errors so we don't have the posiblity 
        ' of an infinte loop if the closekey should fail
        On Error Resume Next
        tRegKey.Close()
        tRegKey = Nothing
        ' specific to this function
        DeleteValue = lRet

        Err.Clear()
        Err.Raise(ErrV, ErrSrc, ErrDesc)
    End Function
    '************************************************ END REG HANDLINGS ***********************************
End Class

' Prepares the main SMS manager window and keeps its group list in step with the database. On
' load, the form fixes its size and panel layout and fills the serial-port list from the modems
' that Windows reports. It then reads saved settings from the INI file and, for the Access
' setting, opens or creates the database on the shared cnOpen connection. It loads data only when
' that connection is open. The group handlers share one convention: txtGroup.Tag holds the name of
' the group being edited, and an empty Tag means a new group. After every save, LoadGroup refills
' all four group lists from group_table.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports System.Management
Imports System.IO.Ports
Partial Public Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup order matters: ReadDevices fills the port list, then ReadSettings applies the saved
    ''' port and opens the database, then the data loads run. Grid settings are applied after that,
    ''' and Timer1 starts last. Any exception stops the rest of the sequence and is reported in a
    ''' message box.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
1:
2:      Try
3:          Me.Text = proTitle
4:          Me.Width = 800
5:          Me.Height = 600
6:          lblDateTime.Text = Format(Now, "dd/MM/yyyy HH:mm")
7:          lblVersion.Text = "Version : " & pVersion
8:          TabControl1.Controls.Remove(TabControl1.TabPages.Item(3))
9:          gblnIsDemo = keyregister.CheckDemoVersion
10:         lblDemoVersion.Visible = gblnIsDemo
            ' The limit is computed here from whatever gFooterLength holds at this point;
            ' ReadSettings computes it again once the footer has been read. Demo mode takes a
            ' further 20 characters off the limit.
            If gblnIsDemo = True Then
                txtMessage.MaxLength = 160 - gFooterLength - 20
            Else
                txtMessage.MaxLength = 160 - gFooterLength
            End If
11:         pnlRegister.Left = 498
12:         pnlRegister.Top = 245

13:         pnlRandom.Left = 492
            ' The random-number panel sits to the right of the form at a fixed size, independent
            ' of the four preference panels.
            pnlRandom.Top = 8
14:         pnlRandom.Width = 285
            pnlRandom.Height = 169

15:         pnlGeneral.Left = 181
            ' The General, Outbox, Inbox and Database panels all use the same rectangle (181,7,
            ' 594x426), so they lie on top of each other in one spot.
            pnlGeneral.Top = 7
            pnlGeneral.Width = 594
            pnlGeneral.Height = 426

16:         pnlOutbox.Left = 181
            pnlOutbox.Top = 7
            pnlOutbox.Width = 594
            pnlOutbox.Height = 426

17:         pnlInbox.Left = 181
            pnlInbox.Top = 7
            pnlInbox.Width = 594
            pnlInbox.Height = 426

18:         pnlDatabase.Left = 181
            pnlDatabase.Top = 7
            pnlDatabase.Width = 594
            pnlDatabase.Height = 426

19:         picNotConnect.Location = picConnect.Location
20:         picStop.Location = picStart.Location

21:         lstPreference.Items.Add("General")
22:         lstPreference.Items.Add("Outbox")
23:         lstPreference.Items.Add("Database")
24:         lstPreference.SelectedIndex = 0

            ' ReadSettings must come before the loads below because it opens cnOpen. The loads run
            ' only when cnOpen is open, so they are skipped if no database could be opened.
            Call ReadDevices()

28:         cboCollection.Text = "General"
29:         Call ReadSettings()

30:         If cnOpen.State = ADODB.ObjectStateEnum.adStateOpen Then
31:             Call LoadGroup()
32:             Call loadContacts("")
33:             Call loadOutbox()
34:             Call LoadInbox()
35:             Call loadDelete()
36:             Call loadTemplate()
37:         End If

38:         Call LoadDataGridSettings(grdCompose)
39:         Call LoadDataGridSettings(grdTemplateSelect)
40:         Call LoadDataGridSettings(grdContactView)
41:         Call LoadDataGridSettings(grdOutbox)
42:         Call LoadDataGridSettings(grdDelete)
43:         Call LoadDataGridSettings(grdTemplate)
44:         Call LoadDataGridSettings(grdSentItem)
45:         Call LoadDataGridSettings(grdInbox)
46:         blnGridResizeSave = True
47:         Timer1.Enabled = True

48:         Exit Sub
        Catch ex As Exception
49:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : Form1_Load" & vbCrLf & "Module name : CuteSMSManager", proTitle)
50:         Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the port choices: a plain list of COM ports, with entries that have a working modem
    ''' relabelled to show the modem's caption.
    ''' </summary>
    Private Sub ReadDevices()
        Dim ms As ManagementObject
        Dim i As Integer

        cboPort.Items.Clear()
        ' COM1 to COM100 are always listed whatever hardware is present, so a port can be chosen
        ' even when no modem is reported on it.
        For i = 1 To 100
            cboPort.Items.Add("COM" & i)
        Next
        ' The WMI class Win32_POTSModem lists the installed modems, and AttachedTo gives the port
        ' each one uses.
        Dim moSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_POTSModem")

        For Each ms In moSearcher.Get
            ' The search runs from the end of the list and matches on the exact text, such as
            ' "COM3". After the first match, Exit For stops the search for that modem whether or
            ' not the port test passed.
            For i = cboPort.Items.Count - 1 To 0 Step -1
                If ms.Item("AttachedTo").ToString = cboPort.Items.Item(i) Then
                    ' Only a port that can actually be opened gets relabelled. For example, a
                    ' modem on COM3 with the caption X turns the entry at index 2 into "COM3 - X",
                    ' and it keeps the same place in the list.
                    If TestPort(ms.Item("AttachedTo").ToString) = True Then
                        cboPort.Items.RemoveAt(i)
                        cboPort.Items.Insert(i, ms.Item("AttachedTo").ToString & " - " & ms.Item("Caption").ToString)
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reports whether the named serial port can be opened right now by opening it with default
    ''' settings and closing it again.
    ''' </summary>
    Private Function TestPort(ByVal pPort As String) As Boolean
        Try
            Dim serP As New SerialPort

            serP.PortName = pPort
            ' Open throws when the port does not exist or another program holds it, and the Catch
            ' turns either case into False.
            serP.Open()
            serP.Close()
            serP.Dispose()
            TestPort = True
        Catch ex As Exception
            TestPort = False
        End Try
    End Function
    ''' <summary>
    ''' Copies the INI file's General, Outbox, Inbox, Random and Database sections into the controls
    ''' and globals. It then opens the Access database when that type is selected and updates the
    ''' version row. Numeric values go through Val, so missing or non-numeric entries become 0, and
    ''' every check box is set whenever its value is nonzero.
    ''' </summary>
    Private Sub ReadSettings()
        ' A stored type of 2 selects SQL Server and 3 selects MySQL. Any other value, including a
        ' missing entry (read as 0), selects Access, which is the only type this method connects
        ' to.
        Dim databasetype As Integer
1:
2:      Try
3:          isDBConneted = False
4:          cboPort.Text = ReadINI("General", "Port", gINIFilePath, "COM1")
5:          txtBaud.Text = Val(ReadINI("General", "Baud", gINIFilePath, "9600"))
6:          chkAutoConnect.Checked = (Val(ReadINI("General", "Autostart", gINIFilePath, 0)) <> 0)
7:          txtFooter.Text = ReadINI("General", "Footer", gINIFilePath, "")
8:          If Trim(txtFooter.Text) <> "" Then
9:              gFooter = txtFooter.Text
                ' One character beyond the footer's own length is reserved. For example, the
                ' footer "Thanks" gives 6 + 1 = 7, so the message limit becomes 153, or 133 in
                ' demo mode.
                gFooterLength = gFooter.Length + 1
10:         Else
11:             gFooter = ""
                gFooterLength = 0
12:         End If

            ' This repeats the calculation from form load, because only now is the footer length
            ' known.
            If gblnIsDemo = True Then
                txtMessage.MaxLength = 160 - gFooterLength - 20
            Else
                txtMessage.MaxLength = 160 - gFooterLength
            End If

13:         txtRetrySending.Text = Val(ReadINI("Outbox", "Retry", gINIFilePath, 0))
14:         txtAutoRefresh.Text = Val(ReadINI("Outbox", "AutoRefresh", gINIFilePath, 0))
15:         txtPrefix.Text = ReadINI("Outbox", "Prefix", gINIFilePath, "")
16:         chkAutoSending.Checked = (Val(ReadINI("Outbox", "AutoSend", gINIFilePath, 0)) <> 0)
17:         chkSaveSentMessage.Checked = (Val(ReadINI("Outbox", "SaveSentMessage", gINIFilePath, 0)) <> 0)
18:         gAddPrefix = Trim(txtPrefix.Text)
19:         chkAutoReceive.Checked = (Val(ReadINI("Inbox", "AutoReceive", gINIFilePath, 0)) <> 0)
20:         txtAutoReceiveTime.Text = Val(ReadINI("Inbox", "AutoReceiveMin", gINIFilePath, 0))
21:         chkDeleteMessage.Checked = (Val(ReadINI("Inbox", "DeleteMessage", gINIFilePath, 0)) <> 0)
22:         chkReceiveNewMassage.Checked = (Val(ReadINI("Inbox", "ReceiveNewMassage", gINIFilePath, 0)) <> 0)
23:         chkPlaySound.Checked = (Val(ReadINI("Inbox", "PlaySound", gINIFilePath, 0)) <> 0)
24:         txtStartingNumber.Text = ReadINI("Random", "StartNumber", gINIFilePath, "")
25:         txtNoofDigit.Text = ReadINI("Random", "NoofDigit", gINIFilePath, "")
26:         txtIncrementBy.Text = ReadINI("Random", "IncrementBy", gINIFilePath, "")
27:         txtMaximumNumber.Text = ReadINI("Random", "MaximumNumber", gINIFilePath, "")
28:         cboCollection.Text = ReadINI("Random", "Collection", gINIFilePath, "")
29:         txtSeries.Text = ReadINI("Random", "Series", gINIFilePath, "")

30:         gDatapath = ReadINI("Database", "Path", gINIFilePath, "")
31:         If System.IO.Directory.Exists(gDatapath) = False Then
32:             gDatapath = Application.StartupPath
33:         End If

34:         If Trim(gDatapath) = "" Then
35:             gDatapath = Application.StartupPath
36:             If Microsoft.VisualBasic.Right(gDatapath, 1) <> "\" Then
37:                 gDatapath = gDatapath + "\"
38:             End If
39:             txtDataPath.Text = gDatapath
40:         End If


41:         databasetype = Val(ReadINI("Database", "Type", gINIFilePath, 0))

42:         If databasetype = 2 Then
43:             rbSQLServer.Checked = True
44:         ElseIf databasetype = 3 Then
45:             rbMySQL.Checked = True
46:         Else
47:             If Microsoft.VisualBasic.Right(gDatapath, 1) <> "\" Then
48:                 gDatapath = gDatapath + "\"
49:             End If
50:             If cnOpen.State = ADODB.ObjectStateEnum.adStateOpen Then
                    ' The connection is closed first so that the Open below is never called on an
                    ' already open ADO connection, which would raise an error.
                    cnOpen.Close()
                End If

51:             rbAccess.Checked = True
52:             If System.IO.File.Exists(gDatapath & "data.mdb") = True Then
53:                 cnOpen.Open("DRIVER={Microsoft Access Driver (*.mdb)};DBQ=" & gDatapath & "data.mdb" & ";userid=;password=YOUR_DB_PASSWORD;")
54:                 isDBConneted = True
55:                 gDatabaseFile = gDatapath & "data.mdb"
56:             Else
57:                 If MsgBox("Data file not found in this specified path..." & vbCrLf & "'" & gDatapath & "data.mdb'" & vbCrLf & _
                        "Automatically create new data file...", MsgBoxStyle.Information + MsgBoxStyle.YesNo, proTitle) = MsgBoxResult.Yes Then
58:                     If System.IO.File.Exists(Application.StartupPath & "\master.mdb") = True Then
59:                         System.IO.File.Copy(Application.StartupPath & "\master.mdb", gDatapath & "data.mdb")
60:                         cnOpen.Open("DRIVER={Microsoft Access Driver (*.mdb)};DBQ=" & gDatapath & "data.mdb" & ";userid=;password=YOUR_DB_PASSWORD;")
61:                         isDBConneted = True
62:                         gDatabaseFile = gDatapath & "data.mdb"
63:                     Else
64:                         MsgBox("Master data file not found in the application folder..." & vbCrLf & _
                            "'" & Application.StartupPath & "\master.mdb'", MsgBoxStyle.Critical, proTitle)
65:                     End If
66:                 End If
67:             End If
68:         End If
69:         txtDataPath.Text = gDatapath
70:         txtServer.Text = ReadINI("Database", "Server", gINIFilePath, "")
71:         txtUser.Text = ReadINI("Database", "User", gINIFilePath, "")
72:         txtPassword.Text = ReadINI("Database", "Password", gINIFilePath, "")
73:         txtPort.Text = ReadINI("Database", "Port", gINIFilePath, "")
74:         If cnOpen.State = ADODB.ObjectStateEnum.adStateOpen Then
75:             CheckVersion()
76:         End If

77:         Exit Sub
        Catch ex As Exception
78:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : ReadSettings" & vbCrLf & "Module name : CuteSMSManager", proTitle)
79:         Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure info_table has a row and stamps it with pInternalVersion. If the table is empty,
    ''' a row of zeros is inserted before the update. Because of On Error Resume Next, any failing
    ''' step, such as a missing table, is skipped silently instead of reaching the caller.
    ''' </summary>
    Private Sub CheckVersion()
1:      On Error Resume Next
2:      Dim RS As New ADODB.Recordset
        Dim version As Integer


3:      version = 0
4:      RS.Open("select version from info_table", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
5:      If Not RS.EOF Then
6:          If Not IsDBNull(RS.Fields(0).Value) Then
7:              version = Val(RS.Fields(0).Value)
8:          End If
9:      Else
10:         cnOpen.Execute("insert into info_table(version,sent_items,unsent_items,received_items) values(0,0,0,0)")
11:     End If

12:     RS.Close()
15:     cnOpen.Execute("update info_table set version=" & pInternalVersion)
    End Sub

    ''' <summary>
    ''' Closing the form runs the normal close sequence, as the title-bar close button would.
    ''' </summary>
    Private Sub PicClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.Click
        Me.Close()
    End Sub

    Private Sub PicMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' The hover and leave handlers swap in images held by the PicClose1/PicClose2 and
    ''' PicMinimize1/PicMinimize2 picture boxes, which gives the custom buttons a highlight state.
    ''' </summary>
    Private Sub PicClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.MouseHover
        PicClose.BackgroundImage = PicClose2.BackgroundImage
    End Sub

    Private Sub PicMinimize_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMinimize.MouseHover
        PicMinimize.BackgroundImage = PicMinimize2.BackgroundImage
    End Sub

    Private Sub PicClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.MouseLeave
        PicClose.BackgroundImage = PicClose1.BackgroundImage
    End Sub

    Private Sub PicMinimize_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMinimize.MouseLeave
        PicMinimize.BackgroundImage = PicMinimize1.BackgroundImage
    End Sub

    Private Sub btnGroupClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupClose.Click
        ' Clearing the Tag drops any group picked for editing, so the next save inserts a new
        ' group instead of renaming one.
        txtGroup.Tag = ""
        pnlGroup.Visible = False
    End Sub

    ''' <summary>
    ''' Showing the panel leaves any group chosen earlier still selected for editing.
    ''' </summary>
    Private Sub btnGroupShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupShow.Click
        pnlGroup.Visible = True
        txtGroup.Focus()
    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroup.SelectedIndexChanged
        If lstGroup.Items.Count > 0 Then
            ' The Tag keeps the original name of the selected group, and btnGroupSave_Click uses
            ' it in the WHERE clause to rename that row. The Count check skips the event while
            ' LoadGroup is clearing the list.
            txtGroup.Tag = lstGroup.Items.Item(lstGroup.SelectedIndex)
            txtGroup.Text = lstGroup.Items.Item(lstGroup.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Refills lstGroup, cboGroup, cboGroupSelect and cboGroupFilter from group_table in name
    ''' order. If the table is empty, a single 'General' group with id 1 is inserted and the query
    ''' runs again, so the lists are never left empty after a successful load. Rows with a null name
    ''' are skipped. DoEvents keeps the window responsive while rows are read.
    ''' </summary>
    Private Sub LoadGroup()
        Dim RS As ADODB.Recordset

1:      If cnOpen.State <> ADODB.ObjectStateEnum.adStateOpen Then
2:          MsgBox("There is no active data connection...", MsgBoxStyle.Critical, proTitle)
3:          Exit Sub
4:      End If

5:      RS = New ADODB.Recordset
6:      Try
7:          RS.Open("select * from group_table order by group_name", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

8:          If RS.EOF Then
9:              cnOpen.Execute("insert into group_table(group_id,group_name) values(1,'General')")
10:             RS.Close()
11:             RS.Open("select * from group_table order by group_name", cnOpen, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

12:         End If

13:         lstGroup.Items.Clear()
14:         cboGroup.Items.Clear()
15:         cboGroupSelect.Items.Clear()
16:         cboGroupFilter.Items.Clear()

17:         Do While Not RS.EOF
18:             If Not IsDBNull(RS.Fields("group_name").Value) Then
19:                 lstGroup.Items.Add(RS.Fields("group_name").Value)
20:                 cboGroup.Items.Add(RS.Fields("group_name").Value)
21:                 cboGroupSelect.Items.Add(RS.Fields("group_name").Value)
22:                 cboGroupFilter.Items.Add(RS.Fields("group_name").Value)
23:             End If
24:             RS.MoveNext()
25:             Application.DoEvents()
26:         Loop
27:         RS.Close()
28:         Exit Sub
        Catch ex As Exception
29:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : LoadGroup" & vbCrLf & "Module name : CuteSMSManager", proTitle)
30:         Exit Sub
        Finally
31:         If RS.State = ADODB.ObjectStateEnum.adStateOpen Then
                ' Finally also runs after the Exit Sub in the Try or Catch, so the recordset is
                ' closed on every path where it was left open.
                RS.Close()
            End If
32:         RS = Nothing
33:     End Try
    End Sub

    ''' <summary>
    ''' Saves the text box as a group name, and a blank name does nothing. With a Tag it renames the
    ''' group whose name equals the Tag; without one it inserts a new group. Single quotes are
    ''' doubled in both names so that a name such as O'Brien stays inside the SQL string. The text
    ''' and Tag are then cleared, and LoadGroup refreshes every group list.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
1:      Dim RS As New ADODB.Recordset
2:      Try
3:          If Trim(txtGroup.Text) <> "" Then
4:              If Trim(txtGroup.Tag) <> "" Then
5:                  cnOpen.Execute("update group_table set group_name='" & Replace(Trim(txtGroup.Text), "'", "''") & _
                                   "' where group_name='" & Replace(Trim(txtGroup.Tag), "'", "''") & "'")

6:              Else
7:                  cnOpen.Execute("insert into group_table(group_name) values('" & Replace(Trim(txtGroup.Text), "'", "''") & "')")
8:              End If
9:              txtGroup.Text = ""
10:             txtGroup.Tag = ""
11:             Call LoadGroup()

12:         End If
13:         Exit Sub
        Catch ex As Exception
14:         MessageBox.Show("Error Found..." & vbCrLf & "Error No : " & Err.Number & vbCrLf & "Description :" & Err.Description & vbCrLf & vbCrLf & "Line no : " & Err.Erl & vbCrLf & "Procedure name : btnGroupSave_Click" & vbCrLf & "Module name : CuteSMSManager", proTitle)
15:         Exit Sub
        Finally
16:         If RS.State = ADODB.ObjectStateEnum.adStateOpen Then
                RS.Close()
            End If
17:         RS = Nothing
18:     End Try
    End Sub


End Class

Option Strict Off
Option Explicit On
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Windows Forms diagnostic console for a network component and its dll. It starts, stops and
''' checks Windows services through sc and WMI, lists installed layered service providers, edits the
''' dlltoload entry of a PCProxyLib data table, and drives an ovxdLP object through numeric Action
''' codes. Each result or error is added as a timestamped line to lstResults, which btnReport can
''' write to a text file. On load the form runs DoLogin, enables buttons according to
''' frmValidate.ValidateSucceeded, and stores System_Directory for btnVersions to use later. Button
''' captions double as toggle state, so each toggle handler reads its own Text to choose the action.
''' </summary>
Friend Class frmtorroTec
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set in the Load handler from GetSysDir; btnVersions builds dll paths from it, so it stays
	''' empty until Load has run.
	''' </summary>
	Public System_Directory As String
	Public ServiceIsRunning As Boolean
	''' <summary>
	''' Set in the Load handler, True when the dlltoload entry is empty, and only when
	''' Licensing.IsModuleRunning is positive.
	''' </summary>
	Public Nodll As Boolean
	Public LoginValidated As Boolean
	''' <summary>
	''' Assigned from ctrlInet in DoLogin just before the validation request is sent through it.
	''' </summary>
	Public TheInet As AxInetCtlsObjects.AxInet
	''' <summary>
	''' Filled from SetOrgCode in DoLogin and sent, URL-escaped, as the c parameter of the
	''' validation request.
	''' </summary>
	Public OrgCode As String

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Carries no Handles clause; it sends the same Action codes as btnOpenClosedll_Click and then
	''' clicks that button, whose handler sends the matching code again and flips the caption.
	''' </summary>
	Private Sub btnOpendll_Click()
		If btnOpenClosedll.Text = "Open dll" Then
            ovxdLP.Action(104, 256, 256, 256, 256, 256, 255)
			btnOpenClosedll.PerformClick()
		Else
            ovxdLP.Action(102, 256, 256, 256, 256, 256, 255)
			btnOpenClosedll.PerformClick()
		End If
		
	End Sub
	
	Private Sub btnCleanWinsock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCleanWinsock.Click
		On Error GoTo Err_btnCleanWin
		
		' Runs intvlp.exe with the same argument that the Unreg branch of btnRegLSP uses, then
		' resets Winsock; both calls get the same 30000 value, and a failure shows a message box
		' instead of a list line.
		DoProcess("", ProcessWindowStyle.Normal, 30000, "c:\windows\system32\intvlp.exe", "/uni_uEUm179225")
		DoProcess("", ProcessWindowStyle.Normal, 30000, "c:\windows\system32\netsh.exe", "winsock reset")
		
Exit_btnCleanWinsock:
		Exit Sub
Err_btnCleanWin: 
		MsgBox(Err.Description)
		Resume Exit_btnCleanWinsock
	End Sub
	
	Private Sub btnClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClear.Click
		lstResults.Items.Clear()
	End Sub
	
	Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
		End
	End Sub
	
	Private Sub btnLoadINI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLoadINI.Click
        LoadINIFile()
	End Sub
	
	Private Sub btnLSP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLSP.Click
        ' GetInstalledLSP returns one comma-separated string, and each provider entry whose text
        ' contains " over " is paired with the entry that follows it.
        Dim oLSP As REGISTERLSPCOMLib.RegisterLSP
		Dim oLSPList As String
		Dim aLSP() As String
        Dim iCtr As Short
		Dim iConflict As Integer
		Dim iInstalled As Integer
		
		oLSP = New REGISTERLSPCOMLib.RegisterLSPClass()
		
		iInstalled = 0
		iConflict = 0
        Try
            oLSPList = oLSP.GetInstalledLSP()
            aLSP = Split(oLSPList, ",")
            ' Stops one short of the last index so that aLSP(iCtr + 1) stays in range. Example: "a
            ' over b,1,c over d,2" splits into 4 items, the loop runs 0 to 2, it prints "a over b
            ' : 1" and "c over d : 2", counts two conflicts and no installs, and so adds both
            ' warning lines.
            For iCtr = 0 To UBound(aLSP) - 1
                If InStr(LCase(aLSP(iCtr)), " over ") > 0 Then
                    lstResults.Items.Add(aLSP(iCtr) & " : " & aLSP(iCtr + 1))
                    ' Matching is on lowercase text, so the marker test ignores case; any other "
                    ' over " entry counts as a conflict.
                    If InStr(LCase(aLSP(iCtr)), "tornelia ") > 0 Then
                        iInstalled = iInstalled + 1
                    Else
                        iConflict = iConflict + 1
                    End If
                End If
            Next iCtr
            If iInstalled = 0 Then lstResults.Items.Add("LSP not installed")
            If iConflict > 0 Then lstResults.Items.Add("suspect LSP conflict")
        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
        End Try
		
	End Sub
	
	Private Sub btnRegLSP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRegLSP.Click
		Try
			' The caption is switched before the process runs, so it always names the next action,
			' even if DoProcess throws.
			If btnRegLSP.Text = "Unreg LSP" Then
				btnRegLSP.Text = "Reg LSP"
				Call DoProcess("", ProcessWindowStyle.Normal, 30000, "c:\windows\system32\intvlp.exe", "/uni_uEUm179225")
			Else
				btnRegLSP.Text = "Unreg LSP"
				' An empty argument runs intvlp.exe exactly as btnReinstall does.
				Call DoProcess("", ProcessWindowStyle.Normal, 30000, "c:\windows\system32\intvlp.exe", "")
			End If

        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
        End Try
		
	End Sub
	
	Private Sub btnReinstall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReinstall.Click
		Call DoProcess("", ProcessWindowStyle.Normal, 30000, "c:\windows\system32\intvlp.exe", "")
	End Sub
	
	Private Sub btnRemovedll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRemovedll.Click

		Try
			Dim theData As PCProxyLib.DataController
			Dim theDataTable As PCProxyLib.DataTable
			Dim theStatus As String
			Dim statusDesc As String
			Dim no_dll As Boolean
			
			' The caption is the only record of which state comes next; it flips before the table
			' is written.
			If btnRemovedll.Text = "Remove dll" Then
				btnRemovedll.Text = "Restore dll"
				statusDesc = "removed"
				no_dll = True
			Else
				btnRemovedll.Text = "Remove dll"
				statusDesc = "restored"
				no_dll = False
			End If
			
			theData = GetDataController
			theDataTable = theData.GetTable(PCProxyLib._Tables.PROGRAM)

			If no_dll Then
				' An empty dlltoload means no dll, the same test the Load handler uses to report a
				' missing dll.
				Call theDataTable.AddStringIdx("dlltoload", "")
			Else
				Call theDataTable.AddStringIdx("dlltoload", "%windir%\system32\nwmedia.dll")
			End If
			' The table is committed before the controller is saved; Save returns an empty string
			' on success or the error text otherwise.
			theDataTable.Commit()
			
			theStatus = theData.Save()
		
			If theStatus <> "" Then
                lstResults.Items.Add(Now & " - Error saving: " & theStatus)
			Else
				lstResults.Items.Add(Now & " - dll " & statusDesc)
			End If

            ' Reloading copies nwmedia.dat over nwmedia.ini when the .dat file exists, then
            ' reloads the controller and logs the outcome.
            LoadINIFile()
        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
        End Try

    End Sub
	
	Private Sub btnReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReport.Click
		On Error GoTo Err_btnReport
        Dim fCtr As Short
        ' FileMode.Create overwrites any earlier report. The folder must already exist, or the
        ' error handler logs the failure to the list.
        Dim FilePath As String = "C:\Documents and Settings\All Users\Application Data\cydeTo\OutError.txt"
        Dim fs As FileStream = New FileStream(FilePath, FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(fs)
		
        For fCtr = 0 To lstResults.Items.Count - 1
            sw.WriteLine(VB6.GetItemString(lstResults, fCtr))
        Next fCtr
        ' Closing the StreamWriter also closes the FileStream beneath it.
        sw.Close()
Exit_btnReport: 
        fs = Nothing
        sw = Nothing
        Exit Sub
Err_btnReport: 
        lstResults.Items.Add(Now & " - " & Err.Description)
        Resume Exit_btnReport
	End Sub
	
	
	Private Sub btnService_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnService.Click
		
		Try
			If CheckService("nwmedia") Then
				' A value of zero or below is treated as stopped; the caption is then set from
				' whether the value is non-zero after the start attempt.
				If Licensing.IsModuleRunning <= 0 Then
					If MsgBox("Service is stopped, do you want to start it?", MsgBoxStyle.YesNo, "cydeTo Monitor") = MsgBoxResult.Yes Then
						Call StartService()
						If Licensing.IsModuleRunning <> 0 Then
							btnStartStopSvc.Text = "Stop svc"
						Else
							btnStartStopSvc.Text = "Start svc"
						End If
					End If
				Else
                    lstResults.Items.Add(Now & " - Service is Running")
                    Call EnableButtons()
                End If
			Else
                lstResults.Items.Add(Now & " - Service is NOT Installed")
                Call DisableButtons()
            End If
        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
        End Try

    End Sub
	
    ''' <summary>
    ''' Returns True only when WMI lists a service whose name matches case-insensitively; a missing
    ''' service or any WMI error leaves the default False, and an error is also logged.
    ''' </summary>
    Private Function CheckService(ByVal serviceName As String) As Boolean
        Dim objWMIService As Object
        Dim objServiceColl As Object
        Dim objService As Object

        Try
            objWMIService = GetObject("winmgmts:")
            ' Backslashes and single quotes are escaped for the WQL string literal, so a name like
            ' a'b is sent as a\'b.
            objServiceColl = objWMIService.ExecQuery("Select Name from Win32_Service where Name = '" & Replace(Replace(serviceName, "\", "\\"), "'", "\'") & "'")

            For Each objService In objServiceColl
                If LCase(objService.Name) = LCase(serviceName) Then
                    CheckService = True
                End If
            Next
            objServiceColl = Nothing
        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
        End Try
    End Function
	
	Private Sub btnCheckdll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCheckdll.Click
		Dim Version As Integer
		Dim theData As PCProxyLib.DataController
		Dim theDataTable As PCProxyLib.DataTable
		Dim theVersionNumber As Integer
		Dim theStatus As String
        Dim pos As Short
        Dim cVersion As String
		On Error GoTo Check_Error
		
		theData = GetDataController
		theVersionNumber = theData.IsRedirector
		theDataTable = theData.GetTable(PCProxyLib._Tables.PROGRAM)
		theStatus = theDataTable.GetString("dlltoload")
		If theStatus <> "" Then
            lstResults.Items.Add(Now & " - " & theStatus)
        End If
		
		' The reply is expected in Version, and only a value of 770 is taken as a live dll; the
		' second query fills Version with packed single-digit flags.
		ovxdLP.Action(124, Version, 0, 0, 0, 0, 0)
		If Version = 770 Then
            lstResults.Items.Add(Now & " - dll is Alive")
            Version = 0
            ovxdLP.Action(145, Version, 0, 0, 0, 0, 0)
            ' The leading "0" pads the string, so a reply of 5 reads as "05" and reports Allow All
            ' 5 and Block All 0.
            cVersion = "0" & Version
            ' Flags are read from the rightmost digit leftward, and each step runs only while pos
            ' > 0. Example: 1011 becomes "01011" of length 5, giving Allow All 1, Block All 1,
            ' Active List 0, Filtering level 1 and Debug Mode 0; href filtering and Filtering mode
            ' are skipped.
            pos = Len(cVersion)
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Allow All " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Block All " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Active List " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Filtering level " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Debug Mode " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - href filtering " & Mid(cVersion, pos, 1))
            End If
            pos = pos - 1
            If pos > 0 Then
                lstResults.Items.Add(Now & " - Filtering mode " & Mid(cVersion, pos, 1))
            End If
        Else
            lstResults.Items.Add(Now & " - dll not responding")
        End If
Exit_Check:
Exit Sub
Check_Error:
        lstResults.Items.Add(Now & " - " & Err.Description)
        Resume Exit_Check
    End Sub
	
	Private Sub btnOpenClosedll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOpenClosedll.Click
		' Code 104 goes with the "Open dll" caption and code 102 with the other caption, and the
		' caption then flips to the opposite action.
		If btnOpenClosedll.Text = "Open dll" Then
            ovxdLP.Action(104, 256, 256, 256, 256, 256, 255)
			btnOpenClosedll.Text = "Block dll"
		Else
            ovxdLP.Action(102, 256, 256, 256, 256, 256, 255)
            btnOpenClosedll.Text = "Open dll"
		End If
	End Sub
	
	''' <summary>
	''' Carries no Handles clause; the Disposed handler further down sends the same code 103 itself.
	''' </summary>
	Private Sub frmtorroTec_Disposed()
        ovxdLP.Action(103, 0, 0, 0, 0, 0, 0)
    End Sub
	
	Private Sub frmtorroTec_Load()
        ovxdLP.Action(103, 1, 1, 1, 1, 1, 1)
    End Sub
	
	''' <summary>
	''' The service is started and stopped through sc by its fixed name, nwmedia, the same name
	''' CheckService is given.
	''' </summary>
	Private Sub StartService()
        Call DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "start nwmedia")
	End Sub
	
	Private Sub StopService()
        Call DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "stop nwmedia")
	End Sub
	
	Private Sub StartService_x0ltsrv()
        Call DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "start x0ltsrv")
	End Sub
	
	Private Sub StopService_x0ltsrv()
        Call DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "stop x0ltsrv")
    End Sub
	
	''' <summary>
	''' Limits only the three dll buttons; the LSP and service buttons stay usable.
	''' </summary>
	Private Sub DisableButtons()
		btnCheckdll.Enabled = False
		btnOpenClosedll.Enabled = False
		btnRemovedll.Enabled = False
	End Sub
	
	Private Sub EnableButtons()
		btnCheckdll.Enabled = True
		btnOpenClosedll.Enabled = True
		btnRemovedll.Enabled = True
	End Sub
	
	Private Sub btnService_x0ltsrv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnService_x0ltsrv.Click
		' The caption set here must match the "Stop Sec.Service" text exactly, or the next click
		' starts the service again instead of stopping it.
		If btnService_x0ltsrv.Text = "Stop Sec.Service" Then
			btnService_x0ltsrv.Text = "Sart Sec.Service"
			Call StopService_x0ltsrv()
		Else
			btnService_x0ltsrv.Text = "Stop Sec.Service"
			Call StartService_x0ltsrv()
		End If
	End Sub
	
	Private Sub btnStartStopSvc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStartStopSvc.Click
		If btnStartStopSvc.Text = "Start svc" Then
			Call StartService()
			btnStartStopSvc.Text = "Stop svc"
		Else
			Call StopService()
			btnStartStopSvc.Text = "Start svc"
		End If
	End Sub
	
	Private Sub btnVersions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnVersions.Click
		' One FILEINFO structure is reused for all four files, and each call overwrites it before
		' its version is listed.
		Dim versionInfo As Utils.FILEINFO
        Dim pDllName As String
		pDllName = "C:\Program Files\Tornelia\cydeTo\cydeTo.exe"
		Call GetFileVersionInformation(pDllName, versionInfo)
		lstResults.Items.Add(Now & " - cydeTo.exe: " & versionInfo.ProductVersion)
		
		' Depends on System_Directory, which the Load handler sets.
		pDllName = System_Directory & "\nwmedia.dll"
		Call GetFileVersionInformation(pDllName, versionInfo)
		lstResults.Items.Add(Now & " - nwmedia.dll: " & versionInfo.ProductVersion)
		
		pDllName = "C:\Program Files\Tornelia\cydeTo\VxdConnectorLP.dll"
		Call GetFileVersionInformation(pDllName, versionInfo)
		lstResults.Items.Add(Now & " - VxdConnectorLP.dll: " & versionInfo.ProductVersion)
		
		pDllName = System_Directory & "\intvlp.dll"
		Call GetFileVersionInformation(pDllName, versionInfo)
		lstResults.Items.Add(Now & " - intvlp.exe: " & versionInfo.ProductVersion)
	End Sub
	
	''' <summary>
	''' Sends code 103 with zeros, then the same code 102 as the non-open branch of the open/close
	''' toggle, then ends the whole process.
	''' </summary>
	Private Sub frmtorroTec_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ovxdLP.Action(103, 0, 0, 0, 0, 0, 0)
        ovxdLP.Action(102, 256, 256, 256, 256, 256, 255)
        End
    End Sub
	
	Private Sub frmtorroTec_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim theData As PCProxyLib.DataController
		Dim theDataTable As PCProxyLib.DataTable
		Dim theStatus As String
        Dim Version As Integer

        Try
            ' DoLogin either ends the application or returns once frmValidate has closed, so
            ' ValidateSucceeded is checked here rather than its return value.
            DoLogin()
            If frmValidate.ValidateSucceeded = False Then
                btnOpenClosedll.Enabled = False
                btnRemovedll.Enabled = False
                btnRegLSP.Enabled = False
            Else
                btnOpenClosedll.Enabled = True
                btnRemovedll.Enabled = True
                btnRegLSP.Enabled = True
            End If

            System_Directory = GetSysDir()

            ' When the module runs, the dll entry and the liveness reply (770) are both reported,
            ' and code 103 with ones is sent only to a live dll.
            If Licensing.IsModuleRunning > 0 Then
                theData = GetDataController
                theDataTable = theData.GetTable(PCProxyLib._Tables.PROGRAM)
                theStatus = theDataTable.GetString("dlltoload")
                If theStatus = "" Then
                    MsgBox("dll not present in INI file", MsgBoxStyle.Critical, "cydeTo Monitor")
                    Nodll = True
                    btnRemovedll.Text = "Restore dll"
                Else
                    lstResults.Items.Add(Now & " - " & theStatus)
                    Nodll = False
                End If

                ovxdLP.Action(124, Version, 0, 0, 0, 0, 0)

                If Version = 770 Then
                    lstResults.Items.Add(Now & " - dll is Alive")
                    ovxdLP.Action(103, 1, 1, 1, 1, 1, 1)
                Else
                    lstResults.Items.Add(Now & " - dll does not respond")
                End If

            Else
                ' When the module is not running, the service is reported as stopped if it is
                ' installed; otherwise the dll buttons are disabled.
                If CheckService("nwmedia") Then
                    lstResults.Items.Add(Now & " - Service stopped")
                Else
                    lstResults.Items.Add(Now & " - Service is NOT Installed")
                    Call DisableButtons()
                End If
            End If

            If Licensing.IsModuleRunning <> 0 Then
                btnStartStopSvc.Text = "Stop svc"
            Else
                btnStartStopSvc.Text = "Start svc"
            End If
        Catch ex As Exception
            ' Err.Description, not ex.Message, supplies the text here.
            lstResults.Items.Add(Now & " - " & Err.Description)
        End Try
	End Sub
	
	Public Function DoLogin() As Boolean
		Dim RetVal As String
		
		On Error GoTo LoginErr
        ' Both values must be set before the request is built, because the URL sends OrgCode and
        ' the call goes through TheInet.
        OrgCode = SetOrgCode
		TheInet = ctrlInet
		
		' A failed login ends the application; after a successful one the request is sent, and
		' control falls through the LoginErr label into validation, as it also does when an error
		' is raised.
		frmLogin.ShowDialog()
		If frmLogin.LoginSucceeded = True Then
			RetVal = CStr(TheInet.OpenURL("https://www.validation.example/ValidateUser.aspx?u=" & Uri.EscapeDataString(gl_Username) & "&p=" & Uri.EscapeDataString(gl_Password) & "&c=" & Uri.EscapeDataString(OrgCode), InetCtlsObjects.DataTypeConstants.icString))
		Else
			End
		End If
		
LoginErr: 
        On Error GoTo Err_Validate
        frmValidate.ShowDialog()
        ' A wrong code ends the application; a right one exits with DoLogin still False, the same
        ' value the error path sets.
        If frmValidate.ValidateSucceeded = False Then
            MsgBox("Wrong Code")
            End
        Else
            Exit Function
        End If
Exit_Validate:
        Exit Function
Err_Validate: 
        DoLogin = False
        Resume Exit_Validate
    End Function
	
	''' <summary>
	''' Does the same shutdown steps as the Disposed handler: code 103 with zeros, code 102, then
	''' End.
	''' </summary>
	Private Sub Form_Terminate()
		ovxdLP.Action(103, 0, 0, 0, 0, 0, 0)
		ovxdLP.Action(102, 256, 256, 256, 256, 256, 255)
		End
	End Sub
	
	Private Sub LoadINIFile()
        Dim theData As PCProxyLib.DataController
        Dim theStatus As String
        Dim UpdFile As String
        Dim AutoFile As String

        Try
            theData = GetDataController

            UpdFile = "nwmedia.dat"
            AutoFile = "nwmedia.ini"
            UpdFile = System.Environment.SystemDirectory() & "\" & UpdFile
            AutoFile = System.Environment.SystemDirectory() & "\" & AutoFile

            ' The copy overwrites nwmedia.ini, so any change made only to the .ini is replaced by
            ' the .dat contents before Load reads it.
            If System.IO.File.Exists(UpdFile) Then
                System.IO.File.Copy(UpdFile, AutoFile, True)
            End If

            ' Load returns an empty string on success or error text otherwise, and that decides
            ' which line is logged.
            theStatus = theData.Load

            If theStatus <> "" Then
                lstResults.Items.Add(Now & " - Error loading: " & theStatus)
            Else
                lstResults.Items.Add(Now & " - INI file reloaded ")
            End If

Exit Sub
        Catch ex As Exception
            lstResults.Items.Add(Now & " - " & ex.Message)
            Exit Sub
        End Try

    End Sub
End Class

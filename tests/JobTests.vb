' The jobs of the cydeTo Monitor window, each run through frmtorroTec in a working folder of its own
' (the stand-in machine: the INI, <name>.service files, winsock.catalog).
Public Class JobTests
	''' <summary>
	''' Unlike the per-test working folder this path is fixed, so every test rewrites the same INI,
	''' and what one test leaves there lasts until the next NewFolder.
	''' </summary>
	Private Shared ReadOnly Ini As String = Environment.SystemDirectory & "\nwmedia.ini"
	''' <summary>
	''' Written verbatim, so %windir% stays unexpanded in the file and in the form's report checked
	''' below.
	''' </summary>
	Private Const Dll As String = "dlltoload=%windir%\system32\nwmedia.dll"

	' A new working folder with the INI and nwmedia in the given state ("" for not installed).
	Private Shared Sub NewFolder(ByVal nwmedia As String, Optional ByVal orgcode As String = "ORG42")
		Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
		File.WriteAllLines(Ini, {"[PROGRAM]", "orgcode=" & orgcode, Dll})
		If nwmedia <> "" Then File.WriteAllText("nwmedia.service", nwmedia)
		' GetDataController keeps the controller it loaded first, so without this reload it would
		' still hold the previous test's tables.
		GetDataController().Load()
	End Sub

	Private Shared Sub Click(ByVal button As Control)
		' Calls the protected OnClick through reflection so Click handlers run on forms never
		' shown, where Button.PerformClick would not click because the button cannot be selected.
		GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
	End Sub

	Private Shared Function Results(ByVal form As frmtorroTec) As String
		' One vbLf-joined string lets Contains search every line and EndsWith check only the last
		' one.
		Return String.Join(vbLf, form.lstResults.Items.Cast(Of Object)())
	End Function

	' Takes the validation server's place: keeps the address asked for, and answers that it can't be reached.
	Private Class ValidationServer
		Implements Net.IWebRequestCreate
		''' <summary>
		''' Shared so the test can read, after the form has run, the last address the form
		''' requested.
		''' </summary>
		Public Shared Asked As Uri

		Public Function Create(ByVal uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
			Asked = uri
			' Every request under the registered prefix fails like an unreachable server, so
			' nothing leaves the machine.
			Throw New Net.WebException("unreachable")
		End Function
	End Class

	''' <summary>
	''' Each row gives the nwmedia.service content ("" means no file), a text expected in the
	''' results, and the expected service button caption.
	''' </summary>
	<Theory>
	<InlineData("RUNNING", "dll is Alive", "Stop svc")>
	<InlineData("STOPPED", "Service stopped", "Start svc")>
	<InlineData("", "Service is NOT Installed", "Start svc")>
	Public Sub StartUp_SignsInThenReportsTheService(ByVal nwmedia As String, ByVal report As String, ByVal svcButton As String)
		NewFolder(nwmedia)
		Net.WebRequest.RegisterPrefix("https://www.validation.example/", New ValidationServer())
		Dim dialogs = Global.torroTec.My.MyProject.Forms
		' A WinForms Timer ticks on this thread only while a message loop runs, such as a modal
		' dialog's, so it answers each dialog the startup shows.
		Dim answer As New Timer With {.Interval = 200}
		AddHandler answer.Tick, Sub()
									If dialogs.frmLogin.Visible Then
										dialogs.frmLogin.txtUserName.Text = "support"
										' The space and the ampersand check URL encoding: the
										' address below expects %20 and %26 for them.
										dialogs.frmLogin.txtPassword.Text = "s3 cret&1"
										dialogs.frmLogin.cmdOK.PerformClick()
									ElseIf dialogs.frmValidate.Visible Then
										dialogs.frmValidate.txtCode.Text = "ORG42"
										dialogs.frmValidate.cmdOK.PerformClick()
									Else ' a message box such as "Wrong Code": close it, and the run ends
										' LastOrDefault takes the most recently opened visible
										' form, and ?. does nothing when none is open.
										Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(open) open.Visible)?.Close()
									End If
								End Sub
		answer.Start()
		Dim form As New frmtorroTec()
		form.Show()
		' Stopped before anything else so no later tick clicks on forms the assertions inspect.
		answer.Stop()
		form.Hide()

		Assert.Equal({"support", "s3 cret&1"}, {gl_Username, gl_Password})
		' u and p are the typed values encoded ("s3 cret&1" becomes s3%20cret%261); c is orgcode
		' from the INI that NewFolder wrote.
		Assert.Equal("https://www.validation.example/ValidateUser.aspx?u=support&p=s3%20cret%261&c=ORG42", ValidationServer.Asked.AbsoluteUri)
		Assert.True(form.btnRegLSP.Enabled)
		Assert.Contains(report, Results(form))
		Assert.Equal(nwmedia = "RUNNING", Results(form).Contains("%windir%\system32\nwmedia.dll"))
		Assert.Equal(svcButton, form.btnStartStopSvc.Text)
		' Only a missing service disables the check button; STOPPED leaves it enabled.
		Assert.Equal(nwmedia <> "", form.btnCheckdll.Enabled)
	End Sub

	<Theory>
	<InlineData("ORG42", "ORG42", True)>
	<InlineData("ORG42", "ORG43", False)>
	<InlineData("", "", False)>
	Public Sub Validate_AcceptsOnlyTheOrganisationCode(ByVal orgcode As String, ByVal typed As String, ByVal accepted As Boolean)
		' The row with "" for both shows the empty check in frmValidate refusing even an exact
		' match.
		NewFolder("RUNNING", orgcode)
		Dim dialog As New frmValidate()
		dialog.txtCode.Text = typed
		Click(dialog.cmdOK)
		Assert.Equal(accepted, dialog.ValidateSucceeded)
	End Sub

	<Fact>
	Public Sub CheckDll_ReportsTheDllAndTheAllowAllThatOpenAndBlockSet()
		NewFolder("RUNNING")
		Dim form As New frmtorroTec()
		Click(form.btnOpenClosedll)
		Click(form.btnCheckdll)
		Assert.Equal("Block dll", form.btnOpenClosedll.Text)
		Assert.Contains("dll is Alive", Results(form))
		Assert.EndsWith("Allow All 1", form.lstResults.Items(2).ToString())
		Click(form.btnOpenClosedll)
		form.lstResults.Items.Clear()
		Click(form.btnCheckdll)
		Assert.EndsWith("Allow All 0", form.lstResults.Items(2).ToString())

		' With the file no longer RUNNING, command 124 leaves the value untouched, so the form
		' reports no response.
		File.WriteAllText("nwmedia.service", "STOPPED")
		Click(form.btnCheckdll)
		Assert.EndsWith("dll not responding", Results(form))
	End Sub

	<Fact>
	Public Sub Service_SaysWhetherNwmediaIsInstalledAndRunning()
		NewFolder("RUNNING")
		Dim form As New frmtorroTec()
		Click(form.btnService)
		Assert.EndsWith("Service is Running", Results(form))

		File.Delete("nwmedia.service")
		Click(form.btnService)
		Assert.EndsWith("Service is NOT Installed", Results(form))
		Assert.False(form.btnCheckdll.Enabled Or form.btnOpenClosedll.Enabled Or form.btnRemovedll.Enabled)
	End Sub

	<Fact>
	Public Sub StartStopSvc_StartsAndStopsNwmedia()
		NewFolder("STOPPED")
		Dim form As New frmtorroTec()
		Click(form.btnStartStopSvc)
		Assert.Equal({"RUNNING", "Stop svc"}, {File.ReadAllText("nwmedia.service").Trim(), form.btnStartStopSvc.Text})
		Click(form.btnStartStopSvc)
		Assert.Equal({"STOPPED", "Start svc"}, {File.ReadAllText("nwmedia.service").Trim(), form.btnStartStopSvc.Text})
	End Sub

	<Fact>
	Public Sub SecService_StopsAndStartsX0ltsrv()
		NewFolder("RUNNING")
		' Starts the second service as running, so the first click should stop it and the second
		' start it again.
		File.WriteAllText("x0ltsrv.service", "RUNNING")
		Dim form As New frmtorroTec()
		Click(form.btnService_x0ltsrv)
		Assert.Equal("STOPPED", File.ReadAllText("x0ltsrv.service").Trim())
		Click(form.btnService_x0ltsrv)
		Assert.Equal({"RUNNING", "Stop Sec.Service"}, {File.ReadAllText("x0ltsrv.service").Trim(), form.btnService_x0ltsrv.Text})
	End Sub

	<Fact>
	Public Sub RemoveThenRestoreDll_EditDlltoloadInTheIni()
		NewFolder("RUNNING")
		Dim form As New frmtorroTec()
		Click(form.btnRemovedll)
		' Removing empties dlltoload in the INI rather than deleting the key.
		Assert.Equal({"[PROGRAM]", "orgcode=ORG42", "dlltoload="}, File.ReadAllLines(Ini))
		Assert.EndsWith("dll removed", form.lstResults.Items(0).ToString())
		Assert.Equal("Restore dll", form.btnRemovedll.Text)
		Click(form.btnRemovedll)
		Assert.Equal({"[PROGRAM]", "orgcode=ORG42", Dll}, File.ReadAllLines(Ini))
		' The list is not cleared between clicks, so the restore result is the third line here.
		Assert.EndsWith("dll restored", form.lstResults.Items(2).ToString())
	End Sub

	<Fact>
	Public Sub LoadIni_CopiesTheDatOverTheIniAndReloadsIt()
		NewFolder("RUNNING")
		' The .dat holds no orgcode, so the reload proves the INI was replaced by the .dat, not
		' merged with it.
		File.WriteAllLines(Environment.SystemDirectory & "\nwmedia.dat", {"[PROGRAM]", "dlltoload=updated.dll"})
		Dim form As New frmtorroTec()
		Click(form.btnLoadINI)
		Assert.Contains("INI file reloaded", Results(form))
		Assert.Equal("updated.dll", GetDataController().GetTable(PCProxyLib._Tables.PROGRAM).GetString("dlltoload"))

		File.Delete(Environment.SystemDirectory & "\nwmedia.dat")
		File.Delete(Ini)
		' With neither file present Load returns the exception message, which the form is expected
		' to report on its second line.
		Click(form.btnLoadINI)
		Assert.Contains("Error loading: ", form.lstResults.Items(1).ToString())
	End Sub

	' A PE file whose version resource gives that product version.
	Private Shared Sub WriteVersionedFile(ByVal fileName As String, ByVal version As String)
		Dim name As New Reflection.AssemblyName("v" & version.Replace(".", "_"))
		Dim builder = AppDomain.CurrentDomain.DefineDynamicAssembly(name, Reflection.Emit.AssemblyBuilderAccess.Save)
		builder.DefineDynamicModule(name.Name, name.Name & ".dll")
		' The second argument is the product version that FileVersionInfo.ProductVersion later
		' reads back.
		builder.DefineVersionInfoResource("cydeTo", version, "", "", "")
		builder.Save(name.Name & ".dll")
		File.Move(name.Name & ".dll", fileName)
	End Sub

	<Fact>
	Public Sub Versions_ListsEachFilesProductVersion()
		NewFolder("RUNNING")
		WriteVersionedFile("C:\Program Files\Tornelia\cydeTo\cydeTo.exe", "1.1.0.0")
		WriteVersionedFile("C:\Program Files\Tornelia\cydeTo\VxdConnectorLP.dll", "3.3.0.0")
		WriteVersionedFile(Environment.SystemDirectory & "\intvlp.dll", "4.4.0.0")
		Dim form As New frmtorroTec()
		' Points the form at the folder where intvlp.dll was written above.
		form.System_Directory = GetSysDir()
		Click(form.btnVersions)
		Dim listed = form.lstResults.Items.Cast(Of String)().Select(Function(line) line.Substring(line.IndexOf(" - ") + 3))
		' nwmedia.dll is never written, so GetFileVersionInformation leaves its version empty and
		' the line ends after the colon.
		Assert.Equal({"cydeTo.exe: 1.1.0.0", "nwmedia.dll: ", "VxdConnectorLP.dll: 3.3.0.0", "intvlp.exe: 4.4.0.0"}, listed)
	End Sub

	<Fact>
	Public Sub ListLsps_FindsTheProductsEntryAndConflicts()
		NewFolder("RUNNING")
		' The base provider line is expected not to be listed; two layered entries over the same
		' base give the conflict line.
		File.WriteAllLines("winsock.catalog", {"MSAFD Tcpip [TCP/IP],mswsock.dll", "Tornelia cydeTo over [MSAFD Tcpip [TCP/IP]],intvlp.dll", "Other over [MSAFD Tcpip [TCP/IP]],other.dll"})
		Dim form As New frmtorroTec()
		Click(form.btnLSP)
		Assert.Equal({"Tornelia cydeTo over [MSAFD Tcpip [TCP/IP]] : intvlp.dll", "Other over [MSAFD Tcpip [TCP/IP]] : other.dll", "suspect LSP conflict"}, form.lstResults.Items.Cast(Of String)())

		form.lstResults.Items.Clear()
		File.WriteAllLines("winsock.catalog", {"MSAFD Tcpip [TCP/IP],mswsock.dll"})
		Click(form.btnLSP)
		Assert.Equal({"LSP not installed"}, form.lstResults.Items.Cast(Of String)())
	End Sub

	<Fact>
	Public Sub LspRepairs_ReinstallUnregRegAndResetWinsockEditTheCatalog()
		NewFolder("RUNNING")
		File.WriteAllLines("winsock.catalog", {"MSAFD Tcpip [TCP/IP],mswsock.dll", "Other over [MSAFD Tcpip [TCP/IP]],other.dll"})
		Dim form As New frmtorroTec()
		' Rereads the catalog on each call; a product entry is a line starting "Tornelia " that
		' contains " over ".
		Dim installed = Function() File.ReadAllLines("winsock.catalog").Any(Function(line) line.StartsWith("Tornelia ") And line.Contains(" over "))
		Click(form.btnReinstall)
		Assert.True(installed())
		Click(form.btnRegLSP)
		' Unregistering removes the product entry and the button then offers Reg LSP; the next
		' click puts both back.
		Assert.Equal({False, True}, {installed(), form.btnRegLSP.Text = "Reg LSP"})
		Click(form.btnRegLSP)
		Assert.Equal({True, True}, {installed(), form.btnRegLSP.Text = "Unreg LSP"})
		Click(form.btnCleanWinsock)
		' Resetting Winsock leaves only the base provider, dropping the other layered entry as
		' well.
		Assert.Equal({"MSAFD Tcpip [TCP/IP],mswsock.dll"}, File.ReadAllLines("winsock.catalog"))
	End Sub

	<Fact>
	Public Sub ReportWritesTheListAndClearEmptiesIt()
		NewFolder("RUNNING")
		Dim form As New frmtorroTec()
		form.lstResults.Items.AddRange({"first line", "second line"})
		Click(form.btnReport)
		Assert.Equal({"first line", "second line"}, File.ReadAllLines("C:\Documents and Settings\All Users\Application Data\cydeTo\OutError.txt"))
		Click(form.btnClear)
		Assert.Empty(form.lstResults.Items)
	End Sub

	' Close ends the program, and so does cancelling the sign-in: run as a user does, from the sign-in.
	<Theory>
	<InlineData(False)>
	<InlineData(True)>
	Public Sub CloseOrCancelledSignIn_EndsTheProgram(ByVal cancelSignIn As Boolean)
		NewFolder("RUNNING")
		' Runs the built program under mono in a process of its own, as a user starts it;
		' UseShellExecute False starts mono directly.
		Dim program = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(frmtorroTec).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False})
		Try
			' xdotool waits for a visible window named exactly OK, moves the mouse into it and
			' clicks.
			Dim click = "--onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1"
			Dim signIn = {"--onlyvisible --name ^Login$ windowfocus --sync %1 key s u p p o r t Tab s 3 c r e t", click, "--onlyvisible --name ^Validate$ windowfocus --sync %1 key O R G 4 2", click, "--onlyvisible --name ^Close$ mousemove --window %1 10 10 click 1"}
			For Each steps In If(cancelSignIn, {"--onlyvisible --name ^Login$", "--onlyvisible --name ^Cancel$ mousemove --window %1 10 10 click 1"}, signIn)
				' timeout bounds each step at 30 seconds so a window that never appears cannot
				' hang the test.
				Process.Start(New ProcessStartInfo("timeout", "30 xdotool search --sync " & steps) With {.UseShellExecute = False}).WaitForExit()
			Next
			' The program must end by itself within 30 seconds with exit code 0.
			Assert.True(program.WaitForExit(30000))
			Assert.Equal(0, program.ExitCode)
		Finally
			' Kills a program that did not exit so no stray process outlives the test.
			If Not program.HasExited Then program.Kill()
		End Try
	End Sub
End Class

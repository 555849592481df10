Imports System.Collections.ObjectModel
Imports System.Linq
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports MultiDoc_web

Public Class ProgramTests
    ''' <summary>
    ''' The machine-wide Run key; the program's start-at-login entry is the value named "MultiDoc"
    ''' under it.
    ''' </summary>
    Private Const RunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    <Fact>
    Public Sub SettingsDialogShowsTheStoredValuesAndSavesTheChangedOnes()
        Dim f As Form1 = Start()
        Try
            ' The value is saved before the dialog is made, so the text box can only show 7 if the
            ' dialog reads the stored settings.
            MultiDoc_web.My.MySettings.Default.Nav_BlockT = 7
            MultiDoc_web.My.MySettings.Default.Save()
            Dim s As New FrmSetings
            s.Show()
            Assert.Equal("7", s.W_Nav_TimeOut.Text)
            ' A time-out that is not a number keeps the dialog open and stores nothing.
            s.W_Nav_TimeOut.Text = "soon"
            Answering(Sub() s.Button1.PerformClick(), Click("OK"))
            Assert.Equal({7, False}, {MultiDoc_web.My.MySettings.Default.Nav_BlockT, s.IsDisposed})
            s.W_NewTab.Text = "about:blank"
            s.W_Nav_DontAsk.Checked = True
            ' The time-out box still holds "soon", yet this save goes through: with the don't-ask
            ' box checked, -1 is stored as the time-out.
            s.Button1.PerformClick()
            Assert.Equal("about:blank", MultiDoc_web.My.MySettings.Default.NewTabUrl)
            Assert.Equal(-1, MultiDoc_web.My.MySettings.Default.Nav_BlockT)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub FileTypeDialogAssociatesTheCheckedTypesAndProtocols()
        ' The ftp key is removed first, False meaning no error when it is absent, so the checks
        ' below see only what this run writes.
        Registry.ClassesRoot.DeleteSubKeyTree("ftp", False)
        Dim f As Form1 = Start()
        Try
            Dim t As New FileType
            t.Show()
            ' Button1 is seen to tick the .txt type and the ftp protocol, and Button2 to clear the
            ' .rtf type; the needed boxes are then ticked again by hand.
            t.Button1.PerformClick()
            Assert.True(t.TF_Txt_2.Checked And t._P_Fttp_11.Checked)
            t.Button2.PerformClick()
            Assert.False(t.TF_Rtf_4.Checked)
            t.TF_Txt_2.Checked = True
            t._P_Fttp_11.Checked = True
            t.CheckBox13.Checked = True
            ' Button3 applies the ticks: .txt points at the MultiDoc.txt class, ftp becomes a URL
            ' protocol through its empty "URL Protocol" value, both get the same open command, and
            ' the dialog disposes itself.
            t.Button3.PerformClick()
            Assert.Equal("MultiDoc.txt", Registry.ClassesRoot.OpenSubKey(".txt").GetValue(""))
            ' The quoted program path followed by a quoted %L, the shell placeholder for the file
            ' or address being opened.
            Dim open As String = """" & Application.ExecutablePath & """ ""%L"""
            Assert.Equal(open, Registry.ClassesRoot.OpenSubKey("MultiDoc.txt\shell\open\command").GetValue(""))
            Assert.Equal("MultiDoc.ftp", Registry.ClassesRoot.OpenSubKey("ftp").GetValue(""))
            Assert.Equal("", Registry.ClassesRoot.OpenSubKey("ftp").GetValue("URL Protocol"))
            Assert.Equal(open, Registry.ClassesRoot.OpenSubKey("ftp\shell\open\command").GetValue(""))
            Assert.True(MultiDoc_web.My.MySettings.Default.Startup)
            Assert.Equal(1, MultiDoc_web.My.MySettings.Default.StartUp_ShowHide)
            Assert.True(t.IsDisposed)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsKeepTheirDefaultsThroughTheFirstSaveAndARestart()
        ' As on a fresh home folder: the test host's stored settings are removed.
        Dim local As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' Per-user settings sit in a folder named after the running executable, here the test
        ' host, so only its user.config files are deleted.
        For Each stored In IO.Directory.GetFiles(local, "user.config", IO.SearchOption.AllDirectories).Where(Function(c) c.Contains(IO.Path.GetFileName(Application.ExecutablePath)))
            IO.File.Delete(stored)
        Next
        MultiDoc_web.My.MySettings.Default.Reload()
        Quit(Start()) ' the first start saves every setting
        Dim f As Form1 = Start()
        Try
            ' These checks hold only if the defaults survived the saving start: the first tab is
            ' "Document1.rtf" and the dialog shows "Document" and "about:Tabs".
            Assert.Equal("Document1.rtf", f.Bar1.Items(0).Text)
            Dim s As New FrmSetings
            s.Show()
            Assert.Equal({"Document", "about:Tabs"}, {s.T_DefaultDocument.Text, s.W_NewTab.Text})
            s.Close()
            ' With NewTabUrl left at "about:Tabs", the new tab shows the built-in page with the
            ' New Tab heading.
            f.ToolStripButton3.PerformClick()
            Assert.Contains("<h1>New Tab</h1>", Cur(f).DocumentText)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartAtLoginWritesTheRunValueAndTurningItOffDeletesIt()
        MultiDoc_web.My.MySettings.Default.Startup = False
        MultiDoc_web.My.MySettings.Default.Startupp = True ' not the first start, which turns it on
        MultiDoc_web.My.MySettings.Default.Save()
        ' CreateSubKey opens the key or makes it, and DeleteValue with False ignores a missing
        ' value, so every run starts with no entry.
        Registry.LocalMachine.CreateSubKey(RunKey).DeleteValue("MultiDoc", False)
        Dim f As Form1 = Start()
        Try
            For Each login In {True, False}
                Dim s As New FrmSetings
                s.Show()
                s.g_STARTUP.Checked = login
                s.Button1.PerformClick()
                ' A missing value reads as "", so unticking passes only if the entry is gone or no
                ' longer holds "/startup".
                Assert.Equal(login, CStr(Registry.LocalMachine.OpenSubKey(RunKey).GetValue("MultiDoc", "")).Contains("/startup"))
            Next
            ' Started at login with "hide in the tray" chosen, the window hides itself.
            MultiDoc_web.My.MySettings.Default.StartUp_ShowHide = 1
            f.cmd("/startup")
            ' A condition that is never true turns Until into a plain 800 ms wait that keeps
            ' pumping messages while the window hides.
            Until(Function() False, 800)
            Assert.False(f.Visible)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub CommandLineSwitchesShowHideAndPickTheView()
        Dim f As Form1 = Start()
        Try
            f.cmd("/web")
            Assert.True(f.ToolStripButton5.Checked And f.SplitContainer3.Panel2Collapsed)
            f.cmd("/text")
            Assert.True(f.ToolStripButton4.Checked And f.SplitContainer3.Panel1Collapsed)
            f.cmd("/exit")
            Assert.False(f.Visible)
            f.cmd("/show")
            Assert.True(f.Visible)
            ' An address opens in a new tab, and so does an .html file, which the editor leaves.
            Dim tabs As Integer = f.TabControl1.TabPages.Count, docs As Integer = f.Bar1.Items.Count
            f.cmd("http://127.0.0.1:" & FreePort() & "/p4")
            Assert.Equal(tabs + 1, f.TabControl1.TabPages.Count)
            f.cmd(New Uri(Page("p4", "Four")).LocalPath.Replace("/", "\"))
            Assert.Equal({tabs + 2, docs}, {f.TabControl1.TabPages.Count, f.Bar1.Items.Count})
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub TrayMenuShowsHidesOpensTheSettingsAndExitsAfterTheConfirmation()
        Dim f As Form1 = Start()
        Try
            f.ToolStripMenuItem14.PerformClick()
            Assert.False(f.Visible)
            f.ToolStripMenuItem14.PerformClick()
            Assert.True(f.Visible)
            Dim opened As Boolean = False
            ' The answer is armed before the click; opened being True as soon as PerformClick
            ' returns shows the settings window ran its own message loop.
            Answer(Of FrmSetings)(Sub(o)
                                      opened = True
                                      o.Close()
                                  End Sub)
            f.SetingsToolStripMenuItem.PerformClick()
            Assert.True(opened)
            ' Any visible form titled "Confirmation" is answered Yes; setting DialogResult closes
            ' a modal form.
            Answer(Of Form)(Sub(o) o.DialogResult = DialogResult.Yes, "Confirmation")
            f.ToolStripMenuItem15.PerformClick()
            Until(Function() False, 300)
            Assert.True(CBool(Field(f, "_exit")))
            Assert.False(f.Visible)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub ASecondStartHandsItsArgumentsToTheFirst()
        Dim f As Form1 = Start()
        Try
            Dim app As New MultiDoc_web.My.MyApplication
            Dim args As New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)({"/web"}), True)
            ' Run calls the private handler with the sender and arguments a second start would
            ' bring; the "/web" switch then lands on the open window f.
            Run(app, "MyApplication_StartupNextInstance", app, args)
            Assert.True(f.ToolStripButton5.Checked)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub HelpMenuProductItemOpensTheAboutBox()
        Dim f As Form1 = Start()
        Try
            Dim text As String = Nothing
            Answer(Of AboutBox1)(Sub(o)
                                     text = o.Text
                                     o.Close()
                                 End Sub)
            f.MultidocWeb211ToolStripMenuItem.PerformClick()
            Assert.StartsWith("About ", text)
        Finally
            Quit(f)
        End Try
    End Sub
End Class

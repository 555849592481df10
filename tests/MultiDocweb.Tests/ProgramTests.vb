Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports MultiDoc_web

Public Class ProgramTests
    Private Const RunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    <Fact>
    Public Sub SettingsDialogShowsTheStoredValuesAndSavesTheChangedOnes()
        Dim f As Form1 = Start()
        Try
            MultiDoc_web.My.MySettings.Default.Nav_BlockT = 7
            MultiDoc_web.My.MySettings.Default.Save()
            Dim s As New FrmSetings
            s.Show()
            Assert.Equal("7", s.W_Nav_TimeOut.Text)
            s.W_NewTab.Text = "about:blank"
            s.W_Nav_DontAsk.Checked = True
            s.Button1.PerformClick()
            Assert.Equal("about:blank", MultiDoc_web.My.MySettings.Default.NewTabUrl)
            Assert.Equal(-1, MultiDoc_web.My.MySettings.Default.Nav_BlockT)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub FileTypeDialogAssociatesTheCheckedTypesAndProtocols()
        Dim f As Form1 = Start()
        Try
            Dim t As New FileType
            t.Show()
            t.Button1.PerformClick()
            Assert.True(t.TF_Txt_2.Checked And t._P_Fttp_11.Checked)
            t.Button2.PerformClick()
            Assert.False(t.TF_Rtf_4.Checked)
            t.TF_Txt_2.Checked = True
            t._P_Fttp_11.Checked = True
            t.CheckBox13.Checked = True
            t.Button3.PerformClick()
            Assert.Equal("MultiDoc.txt", Registry.ClassesRoot.OpenSubKey(".txt").GetValue(""))
            Assert.Contains(Application.ExecutablePath, CStr(Registry.ClassesRoot.OpenSubKey("MultiDoc.txt\shell\open\command").GetValue("")))
            Assert.Equal("MultiDoc.ftp", Registry.ClassesRoot.OpenSubKey("ftp").GetValue(""))
            Assert.True(MultiDoc_web.My.MySettings.Default.Startup)
            Assert.Equal(1, MultiDoc_web.My.MySettings.Default.StartUp_ShowHide)
            Assert.True(t.IsDisposed)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartAtLoginWritesTheRunValueAndTurningItOffDeletesIt()
        MultiDoc_web.My.MySettings.Default.Startup = True
        MultiDoc_web.My.MySettings.Default.Save()
        Dim f As Form1 = Start()
        Try
            Assert.Contains("/startup", CStr(Registry.LocalMachine.OpenSubKey(RunKey).GetValue("MultiDoc")))
            Dim s As New FrmSetings
            s.Show()
            s.g_STARTUP.Checked = False
            s.Button1.PerformClick()
            Assert.Null(Registry.LocalMachine.OpenSubKey(RunKey).GetValue("MultiDoc"))
            ' Started at login with "hide in the tray" chosen, the window hides itself.
            MultiDoc_web.My.MySettings.Default.StartUp_ShowHide = 1
            f.cmd("/startup")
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
            Answer(Of FrmSetings)(Sub(o)
                                      opened = True
                                      o.Close()
                                  End Sub)
            f.SetingsToolStripMenuItem.PerformClick()
            Assert.True(opened)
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

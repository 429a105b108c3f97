''' <summary>
''' Tests the main window at start-up, the three menu items that hand an address to the desktop's
''' opener, and every exit path. Exits run in a separate process so that ending the program does not
''' end the test run.
''' </summary>
Public Class StartTests
    Public Sub MainWindowShowsItsTabsAndMenu()
        Dim f As Form1a = StartProgram()
        Check(f.Visible, "the main window is shown")
        Dim names As New List(Of String)
        For Each p As TabPage In f.TabControlMain.TabPages
            ' Double spaces in the tab captions are reduced once before comparing.
            names.Add(p.Text.Replace("  ", " "))
        Next
        Same("Photo I.D. Frontside|Photo I.D. Backside|Add New Company|Add New Employee Profile|Edit Company Info|Review Data", String.Join("|", names), "tabs")
        Check(f.Menu IsNot Nothing AndAlso f.Menu.MenuItems.Count > 0, "the main menu is there")
    End Sub

    Public Sub HelpPurchaseAndContactHandTheirAddressToTheDesktopsOpener()
        Dim f As Form1a = StartProgram()
        Dim addresses As New Dictionary(Of MenuItem, String) From {
            {f.MIMainHelp, "http://www.vendor.example/CompanyFlaghelpmain.htm"},
            {f.MIPurchase, "http://www.cardsoft.example/purchaseCompanyFlag.htm"},
            {f.MIContact, "mailto:support@cardsoft.example"}}
        For Each item As MenuItem In addresses.Keys
            ' Each item gets a fresh record, so Handed reads only that item's address.
            Dim record As String = FakeOpener()
            item.PerformClick()
            Same(addresses(item), Handed(record), item.Text)
        Next
        Check(f.Visible, "the program goes on running")
    End Sub

    Public Sub EachExitEndsTheProgram()
        For Each exitControl As String In {"BtnExit", "MenuExit", "MenuFileExit", "MIExit"}
            ' The test assembly is rerun with "exit <control>", which Runner.Main sends to
            ' Harness.ExitChild.
            Dim psi As New ProcessStartInfo("mono", """" & GetType(StartTests).Assembly.Location & """ exit " & exitControl)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Using p As Process = Process.Start(psi)
                Dim ended As Boolean = p.WaitForExit(60000)
                ' A child still running after 60 s is killed, so ended is false and the check
                ' below fails.
                If Not ended Then p.Kill()
                Dim output As String = p.StandardOutput.ReadToEnd()
                Check(ended, exitControl & " ended the program")
                Same(0, p.ExitCode, exitControl & " exit code")
                ' Output containing "still running" means the control returned instead of ending
                ' the program.
                Check(Not output.Contains("still running"), exitControl & " returned instead of ending")
            End Using
        Next
    End Sub
End Class

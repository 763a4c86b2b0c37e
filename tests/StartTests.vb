' Connect, log on, the main window, About, Exit.
Imports Microsoft.Win32
Imports Agora.Serduct.SQL

''' <summary>
''' Covers startup and shutdown: StartProgram answers the connect dialog that Show raises, then the
''' checks read the main window, the logged-on user, the saved connection settings in the registry,
''' About and Exit. Common reads frmMain's non-public clsCommon field by reflection and is shared
''' with the other test classes. Runner clears the settings key before each test, so tests that
''' expect nothing saved start from no key.
''' </summary>
Public Class StartTests

    Friend Shared Function Common(ByVal main As frmMain) As clsCommon
        ' GetField returns Nothing when no instance field of that exact name exists, and GetValue
        ' on it then throws.
        Return GetType(frmMain).GetField("clsCommon", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(main)
    End Function

    Private Shared Function SavedUrl(ByVal name As String) As String
        ' Returns Nothing when the key or the value is absent.
        Return Registry.GetValue("HKEY_CURRENT_USER\Software\Vision\SerductSQL", name, Nothing)
    End Function

    Public Sub LocalClientOpensTheMainWindowWithDockedPanesAndFirstEditor()
        Dim main As frmMain = StartProgram("LocalClient")
        Check(main.Visible AndAlso main.Text.StartsWith("Serduct SQL"), "main window shown, translated, ' SQL' after its title: " & main.Text)
        Check(main.DockLayoutManager1.ToolWindows("ProductList").Text = "Serduct", "Product list docked")
        Check(main.DockLayoutManager1.ToolWindows("PropertyList").Text = "Properties", "Property list docked")
        Check(main.MdiChildren.Length = 1 AndAlso main.MdiChildren(0).Text = "Untitled - 1", "one editor 'Untitled - 1'")
        Check(Common(main).poAgora.UserId = Environment.UserName, "logged on as the OS user")
        Check(SavedUrl("url1") = "LocalClient", "the address is saved")
    End Sub

    Public Sub ConnectDialogListsSavedAddressesThenBuiltInOnesWithTheLastUsedPreselected()
        For i As Integer = 1 To 6
            ' Six different addresses, each connected and the window disposed, fill more slots
            ' than exist.
            StartProgram("http://127.0.0.1:8080/Agora.WS/S" & i & ".asmx").Dispose()
        Next
        ' Slots url1 to url5 fill in order; the sixth goes into url1, the slot after url5, so url5
        ' still holds the fifth address.
        Check(SavedUrl("url1") = "http://127.0.0.1:8080/Agora.WS/S6.asmx" AndAlso SavedUrl("url5") = "http://127.0.0.1:8080/Agora.WS/S5.asmx", "the sixth address overwrites the slot after the last used: " & SavedUrl("url1") & " " & SavedUrl("url5"))
        Check(Registry.GetValue("HKEY_CURRENT_USER\Software\Vision\SerductSQL\LastUrlAdded", "", Nothing) = "url1", "LastUrlAdded names url1")
        ' A new clsCommon shows the dialog without the main window; its list is the five saved
        ' entries, then the built-in ones at positions 5 to 7.
        Dim login As New frmLogin(New clsCommon)
        login.Show()
        Dim items As String() = login.cbWebServiceURL.Items.Cast(Of String).ToArray()
        Check(items.Length = 8 AndAlso items(5) = "LocalClient" AndAlso items(7) = "http://appserver.example/Agora.WS/Serducts.asmx", "saved then built-in addresses: " & String.Join(", ", items))
        Check(login.cbWebServiceURL.Text = "http://127.0.0.1:8080/Agora.WS/S6.asmx", "last used preselected")
        Check(login.lbWebServiceURL.Text = "Serduct Query Services Url" AndAlso login.cmSessionStart.Text = "&OK", "translated")
    End Sub

    Public Sub AFailedConnectShowsWhyEndsCleanlyAndSavesNothing()
        Dim main As New frmMain
        ' The single answer is typed into the connect dialog; the failed connect shows a message
        ' and the program ends.
        Using dialogs As New Dialogs("no such place")
            main.Show()
            Check(dialogs.SeenText.Contains("Cannot connect to ""no such place"""), "the reason is shown: " & dialogs.SeenText)
        End Using
        Check(main.IsDisposed, "the program ends")
        Check(Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL") Is Nothing, "nothing saved")
    End Sub

    Public Sub CancelEndsCleanlyAndSavesNothing()
        ' A Nothing answer cancels the connect dialog, so the program ends without saving
        ' anything.
        Dim main As frmMain = StartProgram(Nothing)
        Check(main.IsDisposed, "the program ends")
        Check(Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL") Is Nothing, "nothing saved")
    End Sub

    Public Sub AboutShowsTitleVersionAddressAndUser()
        Dim main As frmMain = StartProgram("LocalClient")
        Using dialogs As New Dialogs()
            main.mnuHelpAbout.PerformClick()
            ' The About box gives title, version and connection line separated by CrLf.
            Check(dialogs.SeenText.Contains("Serduct SQL" & vbCrLf & "1.0.0.0" & vbCrLf & "Connected to LocalClient as " & Environment.UserName), "About: " & dialogs.SeenText)
        End Using
    End Sub

    Public Sub ExitClosesAndLogsOff()
        Dim main As frmMain = StartProgram("LocalClient")
        Dim common As clsCommon = StartTests.Common(main)
        main.mnuFileExit.PerformClick()
        ' Not embedded, Exit disposes the window and logs off; common is kept beforehand so the
        ' gateway can still be read.
        Check(main.IsDisposed AndAlso Not common.poAgora.IsLoggedOn, "closed and logged off")
    End Sub

End Class

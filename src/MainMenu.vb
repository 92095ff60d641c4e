''' <summary>
''' Walks a user through first-time setup of a logger installation. On load, the form fills in the
''' stored root folder and callsigns from the registry. When Setup is clicked it saves the callsigns
''' and creates the working folder tree. It then either copies databases from the older logger
''' folder or downloads blank ones from the web address in _url, fetches an icon, sounds and an
''' installer, launches the installer and exits. Every step feeds a single success flag, so the
''' first failure skips the rest and leaves the button reading "Try Again". The helper functions
''' report problems in a message box and return False instead of throwing.
''' </summary>
Public Class MainMenu

    ''' <summary>
    ''' Swaps backslashes for the platform separator; on Windows the separator is already a
    ''' backslash, so the value stays "C:\Logger Data\". The trailing separator matters because the
    ''' helpers build paths by plain concatenation.
    ''' </summary>
    Private _logger1Folder As String = "C:\Logger Data\".Replace("\"c, IO.Path.DirectorySeparatorChar)
    Private _Logger2Folder As String = "C:\RoadRunner Logger Data\".Replace("\"c, IO.Path.DirectorySeparatorChar)
    Private _oldlogger2Folder As String = "C:\RRLogger Data = Testing\"
    ''' <summary>
    ''' Base address that is joined to each file name, so it must end with a slash.
    ''' </summary>
    Public _url As String = "https://www.clubsite.example/Logger2Data/"
    Private _registry As New clsRegistry
    Private _internetData As New clsInternetData
    ''' <summary>
    ''' Starts as the new logger folder and is replaced in MainMenu_Load by any registry value, with
    ''' this value as the fallback.
    ''' </summary>
    Friend _rootFolder As String = _Logger2Folder

    ''' <summary>
    ''' Restores earlier entries so a user who re-runs setup sees their saved callsigns; the
    ''' empty-string default leaves the boxes blank on a first run.
    ''' </summary>
    Private Sub MainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' get the root folter
        _rootFolder = _registry.GetRegistryStartup("Root Folder", _rootFolder)
        ' get user calls
        textBoxMyCall.Text = _registry.GetRegistryStartup("Primary Call", "")
        textBoxTeamCall.Text = _registry.GetRegistryStartup("Secondary Call", "")

    End Sub
    ''' <summary>
    ''' A nonblank primary call is the only precondition. myStatus starts False, so an empty call
    ''' shows the message and also sets the button to "Try Again".
    ''' </summary>
    Private Sub buttonSetup_Click(sender As Object, e As EventArgs) Handles buttonSetup.Click
        Dim myStatus As Boolean = False
        Dim myData As String = ""
        ' myCall and teamCall have been cleaned up in the TextChanged and Validated events
        If textBoxMyCall.Text.Length > 0 Then
            LabelStatus.Text = "Saving users"
            LabelStatus.Visible = True
            ' DoEvents lets the label repaint, because this handler runs long blocking work on the
            ' UI thread.
            Application.DoEvents()
            ' The registry stores team operation as the text "Yes" or "No", chosen by whether a
            ' secondary call was entered.
            Dim teamOps As String = "No"
            '-----------------------------------
            ' Set certain registry defaults
            '-----------------------------------
            If textBoxTeamCall.Text.Length > 0 Then
                teamOps = "Yes"
            End If
            _registry.SetRegistryStartup("Root Folder", _Logger2Folder)
            _registry.SetRegistryStartup("Primary Call", textBoxMyCall.Text)
            _registry.SetRegistryStartup("Secondary Call", textBoxTeamCall.Text)
            _registry.SetRegistryStartup("Team Operation", teamOps)
            ' Create required folders
            LabelStatus.Text = "Creating folders and subfolders"
            Application.DoEvents()

            ' Each folder is attempted only while all earlier ones succeeded. createFolder also
            ' counts an already existing folder as success, so re-running setup passes this stage.
            myStatus = createFolder(_Logger2Folder)
            If myStatus Then myStatus = createFolder(_Logger2Folder & "Log Backups")
            If myStatus Then myStatus = createFolder(_Logger2Folder & "Top Lists")
            If myStatus Then myStatus = createFolder(_Logger2Folder & "ADIF Import Files")
            If myStatus Then myStatus = createFolder(_Logger2Folder & "ADIF OutPut Files")
            If myStatus Then myStatus = createFolder(_Logger2Folder & "Output Logs")
            If myStatus Then myStatus = createFolder(_Logger2Folder & "Printer Files")
            If myStatus Then
                ' Upgrade path: the common database is copied from the old folder under a new
                ' name. A missing source file fails the whole setup.
                If CheckBoxUpgrade.Checked Then
                    LabelStatus.Text = "Copying existing common database from Logger 1"
                    Application.DoEvents()
                    myStatus = copyFile("County Hunters - Common.mdb", "PELTALIN County Hunters - Common.mdb")
                End If
                If myStatus Then
                    If CheckBoxUpgrade.Checked Then
                        LabelStatus.Text = "Copying your existing database from Logger 1"
                        ' The log file name is built from the primary call, e.g. call "K1ABC"
                        ' copies "County Hunter - K1ABC.mdb" to the prefixed name in the new
                        ' folder.
                        If myStatus And textBoxMyCall.Text.Length > 0 Then myStatus = copyLogFile(textBoxMyCall.Text)
                    End If
                    Dim targetFileName As String
                    Dim newFileName As String
                    ' call specific database
                    ' he has to set his call in order to get this source file
                    ' it's done at the beginning of this routine, no need to worry
                    If CheckBoxUpgrade.Checked = False Then
                        If myStatus Then
                            LabelStatus.Text = "Downloading Your Database"
                            Application.DoEvents()
                            myData = "PELTALIN County Hunter - CALL.x"
                            myStatus = DownloadInternetFile(myData)
                            If myStatus Then
                                targetFileName = _Logger2Folder & myData
                                newFileName = "PELTALIN County Hunter - " & textBoxMyCall.Text & ".mdb"
                                ' RenameFile throws if the target exists, so any previous copy is
                                ' removed first. The new name is a bare file name because
                                ' RenameFile takes a name, not a path.
                                If IO.File.Exists(_Logger2Folder & newFileName) Then IO.File.Delete(_Logger2Folder & newFileName)
                                My.Computer.FileSystem.RenameFile(targetFileName, newFileName)
                            End If
                        End If
                        ' blank common database
                        If myStatus Then
                            LabelStatus.Text = "Downloading Common Database"
                            Application.DoEvents()
                            myData = "PELTALIN County Hunters - BlankCommon.x"
                            myStatus = DownloadInternetFile(myData)
                            If myStatus Then
                                targetFileName = _Logger2Folder & myData
                                newFileName = "PELTALIN County Hunters - Common.mdb"
                                If IO.File.Exists(_Logger2Folder & newFileName) Then IO.File.Delete(_Logger2Folder & newFileName)
                                My.Computer.FileSystem.RenameFile(targetFileName, newFileName)
                            End If
                        End If
                    End If
                    ' Grab the icon
                    If myStatus Then
                        LabelStatus.Text = "Downloading Icon"
                        Application.DoEvents()
                        myData = "FLGUSA02.ICO"
                        myStatus = DownloadInternetFile(myData)
                    End If
                    ' Download Sounds
                    ' Invalid County
                    If myStatus Then
                        LabelStatus.Text = "Downloading Invalid County Sound"
                        Application.DoEvents()
                        myData = "Cannot Parse.WAV"
                        myStatus = DownloadInternetFile(myData)
                    End If
                    ' Big Ben
                    If myStatus Then
                        LabelStatus.Text = "Downloading Big Ben Sound"
                        Application.DoEvents()
                        myData = "BigBen.wav"
                        myStatus = DownloadInternetFile(myData)
                    End If
                    ' Long Big Ben
                    If myStatus Then
                        LabelStatus.Text = "Downloading Long Big Ben Sound"
                        Application.DoEvents()
                        myData = "LongBigBen.wav"
                        myStatus = DownloadInternetFile(myData)
                    End If
                    ' Application
                    If myStatus Then
                        LabelStatus.Text = "Downloading installation package"
                        Application.DoEvents()
                        myData = "UpdateRoadRunnerLogger.x"
                        myStatus = DownloadInternetFile(myData)
                        If myStatus Then
                            targetFileName = _Logger2Folder & myData
                            ' "UpdateRoadRunnerLogger.x" becomes "UpdateRoadRunnerLogger.exe".
                            ' This works because that name has only the one "x"; a name with more
                            ' would have each one replaced.
                            newFileName = myData.Replace("x", "exe")
                            If IO.File.Exists(_Logger2Folder & newFileName) Then IO.File.Delete(_Logger2Folder & newFileName)
                            My.Computer.FileSystem.RenameFile(targetFileName, newFileName)
                            Application.DoEvents()
                            ' The full path is wrapped in quotes so the spaces in the folder name
                            ' do not split the command line. Application.Exit follows at once so
                            ' the installer can run while this program shuts down.
                            Shell("""" & IO.Path.GetFullPath(_Logger2Folder & newFileName) & """", AppWinStyle.NormalFocus)
                            Application.Exit()
                        End If
                    End If
                End If
            End If
        Else
            MsgBox("Your call was not entered. Please enter.")
        End If
        ' All done. Let's exit
        If myStatus Then
            Me.Close()
            Me.Dispose()
        Else
            buttonSetup.Text = "Try Again"
        End If
    End Sub
    ''' <summary>
    ''' Returns True if the folder exists or was created; a creation error is shown and reported as
    ''' False.
    ''' </summary>
    Private Function createFolder(folderName As String) As Boolean
        Dim myresult As Boolean = False
        If Not IO.Directory.Exists(folderName) Then
            Try
                IO.Directory.CreateDirectory(folderName)
                myresult = True
            Catch
                MsgBox("Could not create " & folderName)
            End Try
        Else
            myresult = True
        End If
        Return myresult
    End Function
    ''' <summary>
    ''' Maps the old log file naming to the new one for the same callsign, then delegates to
    ''' copyFile.
    ''' </summary>
    Private Function copyLogFile(callsign As String) As Boolean
        Dim sourceFile As String = "County Hunter - " & callsign & ".mdb"
        Dim destinationFile As String = "PELTALIN County Hunter - " & callsign & ".mdb"
        Return copyFile(sourceFile, destinationFile)
    End Function
    ''' <summary>
    ''' The source is always read from the old logger folder and the destination written to the new
    ''' one. Names are trimmed, and an existing destination is overwritten.
    ''' </summary>
    Private Function copyFile(sourceName As String, destinationName As String) As Boolean
        Dim myResult As Boolean = False
        Dim sourceFileName As String = _logger1Folder & sourceName.Trim
        Dim destinationFileName As String = _Logger2Folder & destinationName.Trim

        If IO.File.Exists(sourceFileName) Then
            Try
                IO.File.Copy(sourceFileName, destinationFileName, True)
                myResult = True
            Catch ex As Exception
                MsgBox("Cannot copy " & sourceFileName & " : " & ex.ToString)
                myResult = False
            End Try
        Else
            MsgBox("Cannot find the file " & sourceFileName)
        End If
        Return myResult
    End Function
    Private Sub textBoxMyCall_TextChanged(sender As Object, e As EventArgs) Handles textBoxMyCall.TextChanged
        ' Uppercases the call on every keystroke. Resetting Text moves the caret, so Select puts
        ' it back at the end to keep typing natural.
        textBoxMyCall.Text = textBoxMyCall.Text.ToUpper
        textBoxMyCall.Select(textBoxMyCall.Text.Length, 0)
    End Sub
    ''' <summary>
    ''' Unlike the primary call, the team call is uppercased only once focus leaves the box and
    ''' validation passes.
    ''' </summary>
    Private Sub textBoxTeamCall_Validated(sender As Object, e As EventArgs) Handles textBoxTeamCall.Validated
        textBoxTeamCall.Text = textBoxTeamCall.Text.ToUpper
        textBoxTeamCall.Select(textBoxTeamCall.Text.Length, 0)
    End Sub
    Public Function DownloadInternetFile(filename As String) As Boolean
        Dim myResult As Boolean = False
        Dim remoteFileName As String = _url & filename
        Dim localFileName As String = _Logger2Folder & filename
        ' The local copy is deleted first because DownloadFile, called without the overwrite
        ' argument, throws if the target already exists.
        If IO.File.Exists(localFileName) Then IO.File.Delete(localFileName)

        Try
            My.Computer.Network.DownloadFile(remoteFileName, localFileName)
            myResult = True
        Catch ex As Exception
            ' Any download failure, whether network, missing remote file or disk, lands here, and
            ' the False result halts the remaining setup steps.
            Dim mymess As String = "Error downloading " & remoteFileName & " to " & localFileName & vbLf & vbCr & "Error: " & ex.Message
            MsgBox(mymess, vbCritical)
        End Try
        Return myResult
    End Function
End Class

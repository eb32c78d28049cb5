Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Windows
Imports System.Environment
Imports System.Xml

''' <summary>
''' Provides file routines needed by the application.
''' </summary>
Friend Module FileUtilities

    ''' <summary>
    ''' Acquires the Documents folder system path where the Schoolhouse Technologies 
    ''' Documents can be stored for this user.
    ''' </summary>
    Public Function AcquireZallaLornologiesDocumentsPath() As String

        ' Get the system path for the standard Documents folder for this user:
        Dim documentsPath As String = String.Empty
        Dim systemDocumentsPath As String = String.Empty
        Try
            systemDocumentsPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch ex As ArgumentException
            ' GetFolderPath raises ArgumentException only for a value outside SpecialFolder,
            ' and an empty path signals failure to callers.
            Return String.Empty
        End Try

        ' Create the Schoolhouse Technologies folder if it does not exists:
        documentsPath = systemDocumentsPath & Path.DirectorySeparatorChar & "Schoolhouse Technologies"
        If Directory.Exists(documentsPath) = False Then
            ' Create the folder:
            Dim createErrorMessage As String = CreateDirectory(documentsPath)
            ' Callers treat String.Empty as failure, so a folder that cannot be created is
            ' never returned.
            If createErrorMessage <> String.Empty Then
                documentsPath = String.Empty
            End If
        End If

        Return documentsPath
    End Function

    ''' <summary>
    ''' Returns the user's Schoolhouse Bingo folder.
    ''' </summary>
    Public Function AcquireSchoolhouseBingoFolder() As String

        ' Check the application settings for the bingo folder:
        Dim schoolhouseBingoFolder As String
        schoolhouseBingoFolder = FormWorkspace.AppSettings.BingoFolder
        If schoolhouseBingoFolder = String.Empty Then
            schoolhouseBingoFolder = AcquireZallaLornologiesDocumentsPath() & _
                Path.DirectorySeparatorChar & "Schoolhouse Bingo"
        End If

        ' Check that the folder does exists:
        If Directory.Exists(schoolhouseBingoFolder) = False Then
            ' Create the folder:
            Dim createErrorMessage As String = CreateDirectory(schoolhouseBingoFolder)
            If createErrorMessage <> String.Empty Then
                schoolhouseBingoFolder = String.Empty
            End If
        End If
        ' An empty result is stored too, so the next call tries the default Documents location
        ' again instead of a failed saved path.
        FormWorkspace.AppSettings.BingoFolder = schoolhouseBingoFolder
        Return schoolhouseBingoFolder

    End Function

    ''' <summary>
    ''' Returns the user's Games folder for Schoolhouse Bingo: if the folder does not exists 
    ''' the function will create the folder. 
    ''' </summary>
    Public Function AcquireGamesFolder() As String

        ' Check the application settings for the games folder:
        Dim gamesFolder As String
        gamesFolder = FormWorkspace.AppSettings.GamesFolder
        If gamesFolder = String.Empty Then
            ' Get the schoolhouse bingo folder:
            gamesFolder = AcquireSchoolhouseBingoFolder()
            ' Returning here keeps the Games folder from being appended to an empty path.
            If gamesFolder = String.Empty Then
                Return String.Empty
            End If
            gamesFolder &= Path.DirectorySeparatorChar & "Games"
        End If

        ' Check that the folder does exists:
        Dim errMessage As String = DirectoryExists(gamesFolder)
        If errMessage <> String.Empty Then
            ShowWarningMessage("Failed to create the Games folder in the " & _
            "Schoolhouse Bingo folder. Reason: " & errMessage)
            Return String.Empty
        End If

        ' The setting is only updated after the folder is known to exist or was created.
        FormWorkspace.AppSettings.GamesFolder = gamesFolder
        Return gamesFolder

    End Function

    ''' <summary>
    ''' Returns the user's game import folder. If the folder has not been set, this 
    ''' function will default to the Games folder.
    ''' </summary>
    ''' <returns>A system path.</returns>
    Public Function AcquireImportFolder() As String

        ' Check the application settings for the import folder:
        Dim importFolder As String
        importFolder = FormWorkspace.AppSettings.ImportFolder
        If importFolder = String.Empty Then
            ' Get the games folder. Don't need to verify it exists because the the Games folder is 
            ' verified when the application starts.
            importFolder = AcquireGamesFolder()
            ' An empty Games folder result is saved as well, so the next call retries. A saved
            ' import folder is returned without checking that it still exists.
            FormWorkspace.AppSettings.ImportFolder = importFolder
        End If
        Return importFolder
    End Function

    ''' <summary>
    ''' Function finds the application file path in the applications data. If the path is
    ''' not already created, function creates the folder.
    ''' </summary>
    ''' <returns>Application data folder.</returns>
    Public Function AcquireApplicationDataPath() As String

        ' Acquire the application data path:
        Dim dataFolderPath As String = String.Empty
        Dim appFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        dataFolderPath = appFolder & "\Schoolhouse Technologies\Schoolhouse Bingo 3"

        If Directory.Exists(dataFolderPath) = False Then
            ' Create the directory:
            Try
                ' CreateDirectory also builds the missing parent "Schoolhouse Technologies"
                ' folder in the same call. PathTooLongException and DirectoryNotFoundException
                ' derive from IOException, so their Catch blocks must stay above the
                ' IOException block.
                Directory.CreateDirectory(dataFolderPath)
            Catch ex As UnauthorizedAccessException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            Catch ex As NotSupportedException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            Catch ex As ArgumentException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            Catch ex As PathTooLongException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            Catch ex As DirectoryNotFoundException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            Catch ex As IOException
                Utilities.ShowWarningMessage("Failed to create the application folder" & _
                    " in application data folder. Reason: " & ex.Message)
                Return String.Empty
            End Try
        End If
        Return dataFolderPath

    End Function

    ''' <summary>
    ''' Makes sure the the user's Games folder exists, and then copies any 
    ''' missing sample files to the Games folder.
    ''' </summary>
    Public Sub RefreshGamesFolder()

        ' Get the Games folder - make sure the user's games folder exists:
        Dim gamesFolder As String = AcquireGamesFolder()

        ' Get the Samples folder, if it exists:
        Dim samplesFolder As String = Application.StartupPath & "\Samples"
        ' A missing Samples folder is not an error. If the Games folder could not be made,
        ' gamesFolder is empty, and PlaceFiles returns False without copying.
        If Directory.Exists(samplesFolder) = False Then Exit Sub

        ' Copy all the game files from the samples folder to the games folder:
        PlaceFiles(samplesFolder, gamesFolder, ".bng")

    End Sub

    ''' <summary>
    ''' Takes all files of the specified extension from the source directory and 
    ''' copies them to the destination directory. It will not overwrite 
    ''' files that have the same names.
    ''' </summary>
    ''' <param name="sourceDir">Directory to take files from.</param>
    ''' <param name="destinationDir">The direction to place the files in.</param>
    ''' <param name="extension">The extension of the file, inlcuding the dot (.)</param>
    Public Function PlaceFiles(ByVal sourceDir As String, ByVal destinationDir As String, _
        ByVal [extension] As String) As Boolean

        ' Verify the paths exists and are fine:
        If DirectoryExists(sourceDir) <> String.Empty Then Return False
        ' DirectoryExists creates a missing folder, so a missing source becomes an empty
        ' folder and nothing is copied. An empty path fails creation and returns False.
        If DirectoryExists(destinationDir) <> String.Empty Then Return False

        ' Get all the file names in the source directory to copy:
        Dim filenames As String() = GetFileNames(sourceDir, [extension])

        ' Copy all the files to the destination folder:
        Dim sourceFilePath As String, destinationFilePath As String
        If filenames IsNot Nothing AndAlso filenames.Length > 0 Then
            For i As Integer = 0 To filenames.Length - 1
                sourceFilePath = sourceDir & "\" & filenames(i)
                destinationFilePath = destinationDir & "\" & filenames(i)

                ' Existing game files are never overwritten, so user edits to a sample survive
                ' a refresh. If a file appears between this check and the copy, File.Copy
                ' throws IOException, which is caught below.
                If File.Exists(destinationFilePath) = False Then
                    Try
                        File.Copy(sourceFilePath, destinationFilePath)
                    Catch ex As UnauthorizedAccessException
                    Catch ex As ArgumentNullException
                    Catch ex As ArgumentException
                    Catch ex As PathTooLongException
                    Catch ex As DirectoryNotFoundException
                    Catch ex As FileNotFoundException
                    Catch ex As IOException
                    Catch ex As NotSupportedException
                    End Try
                End If
            Next
        End If
        ' True only means both folders were verified. Individual copy failures are swallowed
        ' and do not change the result.
        Return True
    End Function

    ''' <summary>
    ''' Returns an array of file names with the extension provided found in the
    ''' function directory parameter. The file names are returned with the extension.
    ''' </summary>
    ''' <param name="directory">Path to a valid directory.</param>
    ''' <param name="extension">The file extension intended to be searched for.</param>
    Public Function GetFileNames(ByVal directory As String, ByVal [extension] As String) As String()

        ' Create the directory info object to search for the files:
        Dim di As DirectoryInfo = New DirectoryInfo(directory)

        ' Search for the files in the directory:
        Dim files As FileInfo() = Nothing
        Try
            ' A listing failure returns Nothing, the same as finding no matching files.
            files = di.GetFiles()
        Catch ex As Security.SecurityException
            Return Nothing
        Catch ex As ArgumentNullException
            Return Nothing
        Catch ex As DirectoryNotFoundException
            Return Nothing
        End Try

        ' Put all the matching file names in an array:
        Dim filenames As String() = Nothing
        Dim nextCount As Integer
        For Each f As FileInfo In files
            ' This comparison is case-sensitive, so ".BNG" files do not match ".bng". If
            ' nothing matches, the result stays Nothing rather than an empty array, and
            ' callers must test for Nothing.
            If f.Extension = [extension] Then
                ReDim Preserve filenames(nextCount)
                ' The name is rebuilt as the file name minus its last four characters plus the
                ' requested extension, so "Animals.bng" (11 characters) becomes "Animals" &
                ' ".bng". The result matches the original only when the extension is four
                ' characters including the dot.
                filenames(nextCount) = f.Name.Substring(0, f.Name.Length - 4) & [extension]
                nextCount += 1
            End If
        Next
        Return filenames
    End Function

    ''' <summary>
    ''' Validates the path name and builds the path if it does not exists.
    ''' </summary>
    Public Function DirectoryExists(ByVal directoryPath As String) As String

        Dim errorMessage As String = String.Empty
        ' The result is String.Empty when the folder already exists or was just created;
        ' otherwise it holds the exception message. ArgumentNullException must stay above
        ' ArgumentException.
        If Directory.Exists(directoryPath) = False Then
            Try
                Directory.CreateDirectory(directoryPath)
            Catch ex As UnauthorizedAccessException
                errorMessage = ex.Message
            Catch ex As NotSupportedException
                errorMessage = ex.Message
            Catch ex As ArgumentNullException
                errorMessage = ex.Message
            Catch ex As ArgumentException
                errorMessage = ex.Message
            Catch ex As PathTooLongException
                errorMessage = ex.Message
            Catch ex As DirectoryNotFoundException
                errorMessage = ex.Message
            Catch ex As IOException
                errorMessage = ex.Message
            End Try
        End If
        Return errorMessage
    End Function

    ''' <summary>
    ''' Tests and opens a file for writing. This function can be used before
    ''' writing data. If this functions login wouldn't apply then do not use this
    ''' function.
    ''' </summary>
    Public Function OpenFileStreamWrite(ByVal filePath As String, ByVal errorMessage As String) _
        As FileStream

        Dim fs As FileStream = Nothing
        Try
            ' FileMode.Create truncates an existing file as soon as the stream opens. An empty
            ' errorMessage suppresses the warning, and the caller owns and must close the
            ' returned stream, which is Nothing on failure.
            fs = New FileStream(filePath, FileMode.Create, FileAccess.Write)
        Catch ex As ArgumentNullException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As ArgumentOutOfRangeException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As ArgumentException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As UnauthorizedAccessException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As NotSupportedException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As DirectoryNotFoundException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As PathTooLongException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As FileNotFoundException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        Catch ex As IOException
            If errorMessage <> String.Empty Then
                ShowWarningMessage(errorMessage & " Reason: " & ex.Message)
            End If
        End Try
        Return fs

    End Function

    ''' <summary>
    ''' Opens a file as read only. This function can be used to read first then 
    ''' write while the file is still locked (otherwise just use
    ''' the .Net Framework directly instead of this fucntion).
    ''' </summary>
    ''' <param name="filePath">The file to be opened as a stream.</param>
    ''' <param name="noErrorMessage">Flag to signal that errors do not have to be shown.</param>
    ''' <returns>FileStream.</returns>
    Public Function OpenFileStreamReadOnly(ByVal filePath As String, _
        ByVal noErrorMessage As Boolean) As FileStream

        Dim fs As FileStream = Nothing
        Try
            ' FileShare.None gives this stream an exclusive lock, so no other open of the
            ' file, even a read-only one, succeeds until the stream is closed. The function
            ' returns Nothing on any caught failure.
            fs = File.Open(filePath, FileMode.Open, FileAccess.Read, FileShare.None)
        Catch ex As ArgumentNullException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As ArgumentOutOfRangeException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As ArgumentException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As UnauthorizedAccessException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As NotSupportedException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As DirectoryNotFoundException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As PathTooLongException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As FileNotFoundException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        Catch ex As IOException
            If noErrorMessage = False Then ShowWarningMessage("File cannot be opened. Reason: " & _
                ex.Message)
        End Try

        Return fs

    End Function

    ''' <summary>
    ''' Function opens a new stream reader for the specified file. Performs
    ''' basic error checking on the file, and can show a simple error message
    ''' if allowErrorMessage flag is set to true.
    ''' </summary>
    ''' <param name="filePath">The path to the file to open.</param>
    ''' <param name="allowErrorMessage">Allows error to be popped up if it occurs.</param>
    Public Function OpenStreamReader(ByVal filePath As String, ByVal allowErrorMessage As Boolean) _
        As StreamReader

        Dim sr As StreamReader = Nothing
        Dim err As String = String.Empty
        Try
            Dim e As String = String.Empty
            Try
                ' Encoding.Default is only the fallback, because a byte order mark in the file
                ' overrides it. UnauthorizedAccessException is not caught here and passes to
                ' the caller.
                sr = New StreamReader(filePath, System.Text.Encoding.Default, True)
            Catch ex As ArgumentNullException
                e = ex.Message
            Catch ex As ArgumentException
                e = ex.Message
            Catch ex As NotSupportedException
                e = ex.Message
            Catch ex As DirectoryNotFoundException
                e = ex.Message
            Catch ex As FileNotFoundException
                e = ex.Message
            Catch ex As IOException
                e = ex.Message
            End Try
            If e <> String.Empty Then
                If allowErrorMessage = True Then ShowWarningMessage("File cannot be opened. Reason: " & e)
            End If
            Return sr
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Function acquires the application's Clipart folder. If the folder has not yet been set 
    ''' this function will acquire the folder and set it in the application settings.
    ''' </summary>
    Public Function AcquireClipartFolder() As String

        ' Check the application settings for the clipart folder:
        Dim clipartFolder As String = FormWorkspace.AppSettings.ClipartFolder
        If clipartFolder = String.Empty Then
            ' When the user's clipart folder is empty then use the folder 
            ' in the application's startup path.
            clipartFolder = Application.StartupPath & "\Clipart"
        End If

        ' Check that the folder does exists:
        If Not Directory.Exists(clipartFolder) Then
            clipartFolder = Application.StartupPath & "\Clipart"
            If Not Directory.Exists(clipartFolder) Then
                ShowWarningMessage("The clipart folder could not be located.")
                Return String.Empty
            End If
        End If
        ' A saved path that no longer exists is replaced by the startup Clipart folder. This
        ' folder is never created, only located.
        FormWorkspace.AppSettings.ClipartFolder = clipartFolder
        Return clipartFolder

    End Function

    ''' <summary>
    ''' Returns a folder path where the web help files can be located. If they cannot be
    ''' located then string.empty is returned.
    ''' </summary>
    ''' <returns>Folder path or string.empty</returns>
    Public Function AcquireWebHelpFolder() As String
        ' The help folder is only looked for beside the executable and is never created, so a
        ' missing folder warns on every call.
        Dim webFolder As String = Application.StartupPath & "\Help"

        ' Check that the folder exists:
        If Not Directory.Exists(webFolder) Then
            ShowWarningMessage("The help file folder could not be located.")
            Return String.Empty
        End If
        Return webFolder
    End Function

    ''' <summary>
    ''' Creates a directory with the directoryPath. Returns string.empty if no error
    ''' is thrown, otherwise returns the error messages.
    ''' </summary>
    ''' <param name="directoryPath">Path to the new directory.</param>
    Public Function CreateDirectory(ByVal directoryPath As String) As String
        Dim errorMessage As String = String.Empty
        Try
            ' Creating a folder that already exists does nothing and still returns
            ' String.Empty.
            Directory.CreateDirectory(directoryPath)
        Catch ex As UnauthorizedAccessException
            errorMessage = ex.Message
        Catch ex As NotSupportedException
            errorMessage = ex.Message
        Catch ex As ArgumentNullException
            errorMessage = ex.Message
        Catch ex As ArgumentException
            errorMessage = ex.Message
        Catch ex As PathTooLongException
            errorMessage = ex.Message
        Catch ex As DirectoryNotFoundException
            errorMessage = ex.Message
        Catch ex As IOException
            errorMessage = ex.Message
        End Try
        If errorMessage <> String.Empty Then

        End If
        Return errorMessage
    End Function

    ''' <summary>
    ''' Checks if the file is a document this application can read, based on the document 
    ''' version. If this function returns a version, then the file is compatible with this 
    ''' application.
    ''' </summary>
    ''' <param name="filePath">File path of the file to test.</param>
    ''' <returns>Version number of the file (0 if not a useable file).</returns>
    Public Function IsCompatibleDocumentFile(ByVal filePath As String) As Integer
        Dim fvi As FileVersionInfo = Nothing
        Try

            ' Get the file version info:
            fvi = GetFileVersionInfo(filePath)

            ' Test if the file is Schoolhouse Bingo3 otherwise verify the version:
            If fvi Is Nothing Then Return 0
            ' A file with a Version but no application name is treated as version 1. VB's And
            ' evaluates both sides.
            If fvi.ApplicationName = String.Empty And fvi.Version <> String.Empty Then
                Return 1
            ElseIf fvi.ApplicationName.Contains("Schoolhouse Bingo") Then
                If fvi.Version <> String.Empty Then
                    ' Only the first character of Version is used, so "3.1.0" gives 3. A
                    ' non-digit first character throws InvalidCastException, which passes to
                    ' the caller because this Try has no Catch.
                    Return CInt(fvi.Version.Substring(0, 1))
                Else
                    ' When there is no Version text, the number comes from the VersionMajor
                    ' element, which stays 0 when that element is absent.
                    Return fvi.MajorVersion
                End If
            End If
        Finally
            If fvi IsNot Nothing Then fvi = Nothing
        End Try
        ' Any application name not containing "Schoolhouse Bingo" ends here as incompatible.
        Return 0

    End Function

    ''' <summary>
    ''' Peeks into a Schoolhouse Bingo file and returns filled FileVersionInfo object if
    ''' the file passes a version check. Returns nothing if the file is not compatible or
    ''' is corrupted.
    ''' </summary>
    ''' <param name="filePath">File path of the file to test.</param>
    ''' <returns>Object filled with version info.</returns>
    Public Function GetFileVersionInfo(ByVal filePath As String) As FileVersionInfo

        ' Create a new version info object:
        Dim versionInfo As New FileVersionInfo()
        Dim fs As FileStream = Nothing

        ' Setup the XmlDocument to read the xml from the file:
        Dim xmlDoc As XmlDocument = Nothing
        Dim xmlNav As XPath.XPathNavigator = Nothing
        Try
            ' False means open failures show a warning before Nothing is returned.
            fs = OpenFileStreamReadOnly(filePath, False)
            If fs Is Nothing Then Return Nothing

            xmlDoc = New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities referenced by
            ' the file.
            xmlDoc.XmlResolver = Nothing
            Try
                xmlDoc.Load(fs)
            Catch ex As XmlException
                ' Malformed XML is reported only as Nothing, with no message shown.
                Return Nothing
            End Try
            xmlNav = xmlDoc.CreateNavigator()
            If xmlNav Is Nothing Then Return Nothing

            ' Check that the file is a valid Schoolhouse Bingo file:
            Dim xPathNodeInterator As XPath.XPathNodeIterator = _
            xmlNav.SelectDescendants("ApplicationInfo", "http://www.zallalor.com", True)
            ' Only ApplicationInfo elements in the file's own namespace are found, and the
            ' root itself may match. Zero matches means the file is not a game file, and
            ' Nothing is returned without a message.
            If xPathNodeInterator.Count = 0 Then Return Nothing

            ' Move to the ApplicationInfo node:
            xPathNodeInterator.MoveNext()
            Dim xpi As XPath.XPathNodeIterator = xPathNodeInterator.Current.SelectChildren(XPath.XPathNodeType.Element)
            While xpi.MoveNext
                ' Name includes any namespace prefix. Unknown child elements are ignored, and
                ' a repeated element overwrites the earlier value.
                Dim nodeName As String = xpi.Current.Name
                If nodeName = "Application" Then
                    versionInfo.ApplicationName = xpi.Current.Value
                ElseIf nodeName = "VersionMajor" Then
                    ' CInt throws InvalidCastException on a non-numeric value. It is not
                    ' caught here and reaches the caller after the Finally block closes the
                    ' stream.
                    versionInfo.MajorVersion = CInt(xpi.Current.Value)
                ElseIf nodeName = "VersionMinor" Then
                    versionInfo.MinorVersion = CInt(xpi.Current.Value)
                ElseIf nodeName = "VersionBuild" Then
                    versionInfo.BuildVersion = CInt(xpi.Current.Value)
                ElseIf nodeName = "VersionRevision" Then
                    versionInfo.RevisionVersion = CInt(xpi.Current.Value)
                ElseIf nodeName = "Version" Then
                    versionInfo.Version = xpi.Current.Value
                End If
            End While
            Return versionInfo
        Finally
            If Not xmlNav Is Nothing Then xmlNav = Nothing
            If Not xmlDoc Is Nothing Then xmlDoc = Nothing
            If Not fs Is Nothing Then
                ' The Finally block runs on every early Return, so the exclusive lock taken by
                ' OpenFileStreamReadOnly is always released before this function exits.
                fs.Close()
                fs.Dispose()
            End If
        End Try

    End Function


End Module

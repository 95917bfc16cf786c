Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>
''' The guard's state: its options, the baseline and scan sets that the monitor compares, the
''' activity history, the two extra watched folders and the files the baseline and log live in.
''' </summary>
Friend Module AppState

    ''' <summary>
    ''' The key under which StartupMaster's settings save the guard's options.
    ''' </summary>
    Friend Const OptionsKey As String = "HKEY_CURRENT_USER\Software\Startup-Master\Guard"

    ' Guard on: new entries raise a window instead of joining the baseline.
    Friend EnableGuard As Boolean
    ' Removal watch on.
    Friend EnableRemovalWatch As Boolean
    ' Activity log on.
    Friend EnableLog As Boolean
    ' Alert sound on.
    Friend EnableSounds As Boolean

    ' Registry baseline, this tick's registry scan, the new values already raised, and the
    ' baseline values this tick found removed.
    Friend AllowedValues As New List(Of String)
    Friend ScannedValues As New List(Of String)
    Friend DetectedValues As New List(Of String)
    Friend RemovedValues As New List(Of String)

    ' The same four sets for the watched folders.
    Friend AllowedStartupFiles As New List(Of String)
    Friend ScannedStartupFiles As New List(Of String)
    Friend DetectedStartupFiles As New List(Of String)
    Friend RemovedStartupFiles As New List(Of String)

    Friend History As New StringBuilder

    ' The guard's own files stay outside the watched folders, or its first save would show up as
    ' a new entry on the next tick.
    Private ReadOnly DataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".StartupGuard")

    ' The activity log.
    Friend LogFile As String = Path.Combine(DataFolder, "Activity.txt")

    ' Two more watched folders, beside the two startup folders.
    Friend AppDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Friend LocalAppDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    ' The saved registry and folder baselines.
    Friend RegistryBaselineFile As String = Path.Combine(DataFolder, "RegistryBaseline.xml")
    Friend FolderBaselineFile As String = Path.Combine(DataFolder, "FolderBaseline.xml")

    ''' <summary>
    ''' One saved option; a missing value reads as off.
    ''' </summary>
    Friend Function SavedOption(ByVal name As String) As Boolean
        Return CInt(My.Computer.Registry.GetValue(OptionsKey, name, 0)) = 1
    End Function

    ''' <summary>
    ''' Saves the registry and folder baselines, one element for each entry.
    ''' </summary>
    Friend Sub SaveBaselines()
        Directory.CreateDirectory(DataFolder)
        SaveEntries(RegistryBaselineFile, AllowedValues)
        SaveEntries(FolderBaselineFile, AllowedStartupFiles)
    End Sub

    Private Sub SaveEntries(ByVal fileName As String, ByVal entries As List(Of String))
        ' Entries hold control characters, which XML carries only as unchecked character
        ' references.
        Using writer As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.CheckCharacters = False, .Indent = True})
            writer.WriteStartElement("Entries")
            For Each entry As String In entries
                writer.WriteElementString("Entry", entry)
            Next
            writer.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Adds the history gathered since the last call to the activity log.
    ''' </summary>
    Friend Sub AppendLog()
        Directory.CreateDirectory(DataFolder)
        File.AppendAllText(LogFile, History.ToString())
        History.Clear()
    End Sub

End Module

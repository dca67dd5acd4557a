' Reads and writes the application's binary record files and holds shared module state. A file
' starts with AppState.Signature, a 16-bit version and a 32-bit record count, and that many
' fixed-order records follow. analyseFile loads the records into a frmAnalyse form and saveFile
' writes them back in the same order, so the two field lists must change together. saveFile keeps
' its stream and writer in module fields, and DocumentPaths supplies the error log that
' analyseFile writes to.
Imports System.Runtime.InteropServices

Module BinaryRecords
    Friend CurrentFileName As String
    Public OutputStream As System.IO.FileStream                              'output file
    Public OutputWriter As System.IO.BinaryWriter                            'Binary writer object
    Public CurrentHeader As HeaderRecord
    Public CurrentEntry As EntryRecord
    Public CurrentItem As ItemRecord
    Public RecordCount As Integer
    ''' <summary>
    ''' IsOpen is True from the start of saveFile until a call with closeFile True closes the
    ''' writer. After a call with closeFile False, the writer and its stream stay open in these
    ''' fields for the caller to close.
    ''' </summary>
    Friend IsOpen As Boolean
    Friend Flags As Short
    Friend Buffer() As Byte = New Byte(0) {}
    ''' <summary>
    ''' Version is written as the second header field; analyseFile reads that field and discards it,
    ''' so a file is accepted whatever version it carries.
    ''' </summary>
    Friend Version As Short = 50

    ''' <summary>
    ''' Loads the records of a .GPS file into info; a file that isn't one, or can't be read, is logged
    ''' and shown to the user, and gives False.
    ''' </summary>
    Friend Function analyseFile(ByVal fileName As String, ByVal info As frmAnalyse) As Boolean
        ' This call runs before the Try, so an exception from initialisation reaches the caller
        ' instead of the log and the message box.
        info.initialiseForNewData()
        Try
            ' Disposing the reader also closes the file stream it wraps.
            Using reader As New IO.BinaryReader(IO.File.OpenRead(fileName))
                ' Reads exactly as many bytes as the signature holds; a shorter or different
                ' prefix throws, and the Catch below turns that into a logged message and a False
                ' result.
                If Not reader.ReadBytes(AppState.Signature.Length).SequenceEqual(AppState.Signature) Then
                    Throw New SimpleAppException(fileName & " is not a GPS file")
                End If
                ' Skips the version field that saveFile writes.
                reader.ReadInt16()
                Dim count As Integer = reader.ReadInt32()
                ReDim info.binData(count)
                For index As Integer = 0 To count - 1
                    With info.binData(index)
                        ' Each field is read in the order and width that saveFile writes it, and a
                        ' date comes back from its Int64 tick count; any mismatch shifts every
                        ' later field.
                        .CreatedAt = New Date(reader.ReadInt64())
                        .Weight = reader.ReadDouble()
                        .Height = reader.ReadDouble()
                        .Rank = reader.ReadInt16()
                        .Level = reader.ReadInt16()
                        .Grade = reader.ReadInt16()
                        .Ratio = reader.ReadSingle()
                        .Scale = reader.ReadSingle()
                        .Count = reader.ReadInt32()
                        .Index = reader.ReadInt16()
                        .Label = reader.ReadString()
                        .Caption = reader.ReadString()
                        .Priority = reader.ReadInt16()
                        ' The colour is stored as its 32-bit ARGB value from ToArgb.
                        .Tint = Color.FromArgb(reader.ReadInt32())
                        .Slot = reader.ReadInt16()
                        .Total = reader.ReadInt32()
                        .Mean = reader.ReadDouble()
                        .Minimum = reader.ReadDouble()
                        .Maximum = reader.ReadDouble()
                        .Offset = reader.ReadSingle()
                        .Factor = reader.ReadSingle()
                        .Threshold = reader.ReadSingle()
                        .Ticks = reader.ReadInt64()
                        .Kind = CType(reader.ReadInt32(), RecordKind)
                    End With
                Next
                ' records is set only after every record has been read; a truncated file throws
                ' EndOfStreamException first, so this line is skipped.
                info.records = count
            End Using
            Return True
        Catch ex As Exception
            ' The log line is labelled with the form's Name, and the user is shown the same
            ' exception message.
            WriteErrorToLog(info.Name, ex)
            MessageBox.Show("The source file could not be read: " & ex.Message, "ERROR!", MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes info's records to fileName in the layout that analyseFile reads.
    ''' </summary>
    Friend Sub saveFile(ByVal fileName As String, ByVal info As frmAnalyse, ByVal closeFile As Boolean)
        ' FileMode.Create replaces any existing file with an empty one; nothing here catches I/O
        ' errors, so they reach the caller.
        OutputStream = New IO.FileStream(fileName, IO.FileMode.Create)
        OutputWriter = New IO.BinaryWriter(OutputStream)
        CurrentFileName = fileName
        IsOpen = True
        ' The count written is info.records, so binData must hold at least that many entries; a
        ' count of zero writes only the header.
        RecordCount = info.records
        OutputWriter.Write(AppState.Signature)
        OutputWriter.Write(Version)
        OutputWriter.Write(RecordCount)
        For index As Integer = 0 To RecordCount - 1
            With info.binData(index)
                OutputWriter.Write(.CreatedAt.Ticks)
                OutputWriter.Write(.Weight)
                OutputWriter.Write(.Height)
                OutputWriter.Write(.Rank)
                OutputWriter.Write(.Level)
                OutputWriter.Write(.Grade)
                OutputWriter.Write(.Ratio)
                OutputWriter.Write(.Scale)
                OutputWriter.Write(.Count)
                OutputWriter.Write(.Index)
                ' Null strings are written as empty because BinaryWriter.Write(String) rejects
                ' null, so they load back as empty strings.
                OutputWriter.Write(If(.Label, ""))
                OutputWriter.Write(If(.Caption, ""))
                OutputWriter.Write(.Priority)
                ' Tint is written as its ToArgb Int32 and Kind as its Integer value, matching the
                ' reads in analyseFile.
                OutputWriter.Write(.Tint.ToArgb())
                OutputWriter.Write(.Slot)
                OutputWriter.Write(.Total)
                OutputWriter.Write(.Mean)
                OutputWriter.Write(.Minimum)
                OutputWriter.Write(.Maximum)
                OutputWriter.Write(.Offset)
                OutputWriter.Write(.Factor)
                OutputWriter.Write(.Threshold)
                OutputWriter.Write(.Ticks)
                OutputWriter.Write(CInt(.Kind))
            End With
        Next
        If closeFile Then
            OutputWriter.Close()
            IsOpen = False
        End If
    End Sub

    Friend Enum RecordKind
        None = 0
    End Enum

    ''' <summary>
    ''' Sequential layout with Pack 1 fixes field order without padding when a structure is
    ''' marshalled; the reading and writing code here handles fields one at a time instead.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure ProfileRecord
        Dim LastName As String
        Dim LastNameFlag As Char
        Dim FirstName As String
        Dim FirstNameFlag As Char
        Dim MiddleName As String
        Dim MiddleNameFlag As Char
        Dim Address As String
        Dim City As String
        Dim Region As String
        Dim PostalCode As String
        Dim CountryFlag As Char
        Dim StatusFlag As Char
        Dim Notes As String
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure ContactRecord
        Dim Phone As String
        Dim Email As String
        Dim PhoneFlag As Char
        Dim Fax As String
        Dim FaxFlag As Char
        Dim EmailFlag As Char
        Dim Website As String
        Dim Company As String
        Dim Title As String
        Dim TitleFlag As Char
        Dim Department As String
        Dim DepartmentFlag As Char
        Dim Mobile As String
        Dim Pager As String
        Dim Comment As String
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure AddressRecord
        Dim Line1 As String
        Dim Line1Flag As Char
        Dim Line2 As String
        Dim Line2Flag As Char
        Dim City As String
        Dim CityFlag As Char
        Dim Country As String
        Dim CountryFlag As Char
        Dim RegionFlag As Char
        Dim PostCode As String
    End Structure

    ''' <summary>
    ''' Its fields follow the same order and types as the record fields that analyseFile reads and
    ''' saveFile writes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure TimingRecord
        Dim CreatedAt As Date
        Dim Weight As Double
        Dim Height As Double
        Dim Rank As Short
        Dim Level As Short
        Dim Grade As Short
        Dim Ratio As Single
        Dim Scale As Single
        Dim Count As Integer
        Dim Index As Short
        Dim Label As String
        Dim Caption As String
        Dim Priority As Short
        Dim Tint As System.Drawing.Color
        Dim Slot As Short
        Dim Total As Integer
        Dim Mean As Double
        Dim Minimum As Double
        Dim Maximum As Double
        Dim Offset As Single
        Dim Factor As Single
        Dim Threshold As Single
        Dim Ticks As Long
        Dim Kind As RecordKind
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure HeaderRecord
        Dim Title As String
        Dim Subject As String
        Dim Body As String
        Dim Footer As String
        Dim Header As String
        Dim Tag As String
        Dim SecondaryLabel As String
        Dim Extra As String
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure EntryRecord
        Dim Key As String
        Dim Value As String
        Dim Number As Integer
        Dim Suffix As String
        Dim IsActive As Boolean
        Dim IsVisible As Boolean
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure ItemRecord
        Dim Code As Short
        Dim Text1 As String
        Dim Text2 As String
        Dim Text3 As String
        Dim Text4 As String
    End Structure
End Module

Module AppState
    Friend MainWindow As GPSrollBackFix.frmMain
    Friend IsRunning As Boolean
    Friend Mode As Short
    Friend ResourceMgr As System.Resources.ResourceManager
    Friend Counter As Integer
    Friend EnableLogging As Boolean = True
    Friend ShowHelp As Boolean = False
    Friend Verbose As Boolean = False
    Friend Threshold As Short = 4
    Friend [Step] As Short = 1
    Friend Status As DocumentPaths.StatusCode = DocumentPaths.StatusCode.None
    Friend IsPaused As Boolean = False
    Friend Suffix As String = String.Empty
    Friend Level As DocumentPaths.LevelCode = DocumentPaths.LevelCode.Normal
    Friend Items As Collection = New Collection()
    Friend IsInitialized As Boolean = False
    Friend IsDirty As Boolean = False
    Friend Depth As Short = 0
    Friend IsLocked As Boolean = False
    Friend IsReady As Boolean = False
    Friend IsHidden As Boolean = False
    Friend IsEnabled As Boolean = False
    Friend IsSaved As Boolean = False
    Friend OsVersion As System.Version = Environment.OSVersion.Version
    Friend Caption As String = ""
    ''' <summary>
    ''' Signature leads every saved file and is compared byte for byte on load; its length sets how
    ''' many bytes analyseFile reads before the version field.
    ''' </summary>
    Friend Signature() As Byte = {4, &H24, &HE, 0, &HFD, 0, 0, 0, &HC2, 1, 0, &H30, &HD, &HA}
    Friend HighlightColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 215, 84)
End Module

Module DocumentPaths
    ''' <summary>
    ''' Resolved once, to the current user's Documents folder, when the module is first used; the
    ''' log file is kept there.
    ''' </summary>
    Private BasePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments

    ''' <summary>
    ''' Appends a dated line with the form's name and the exception's message to the log in BasePath.
    ''' </summary>
    Friend Sub devTrace(ByVal formName As String, ByVal ex As Exception)
        ' AppendAllText creates the log if it is absent and adds one line per call; Now is
        ' formatted with the current culture.
        IO.File.AppendAllText(IO.Path.Combine(BasePath, "GPSrollBackFix.log"), Now & " " & formName & ": " & ex.Message & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Forwards to devTrace, so both names write the same log line.
    ''' </summary>
    Friend Sub WriteErrorToLog(ByVal formName As String, ByVal ex As Exception)
        devTrace(formName, ex)
    End Sub

    Friend Enum StatusCode
        None = 0
    End Enum

    Friend Enum LevelCode
        Normal = 9
    End Enum
End Module

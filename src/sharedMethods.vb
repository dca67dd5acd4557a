Imports System.Runtime.InteropServices

''' <summary>
''' Holds the state of a single output file, shared by every caller of this module.
''' </summary>
Module BinaryRecords
    Friend CurrentFileName As String
    Public OutputStream As System.IO.FileStream                              'output file
    Public OutputWriter As System.IO.BinaryWriter                            'Binary writer object
    Public CurrentHeader As HeaderRecord
    Public CurrentEntry As EntryRecord
    Public CurrentItem As ItemRecord
    Public RecordCount As Integer
    Friend IsOpen As Boolean
    Friend Flags As Short
    ''' <summary>
    ''' New Byte(0) sets the upper bound, so this starts as a one-byte array, not an empty one.
    ''' </summary>
    Friend Buffer() As Byte = New Byte(0) {}
    Friend Version As Short = 50

    ''' <summary>
    ''' Zero is the default value of an enum field, so a new TimingRecord carries None in Kind until
    ''' it is set.
    ''' </summary>
    Friend Enum RecordKind
        None = 0
    End Enum

    ''' <summary>
    ''' Sequential keeps fields in declaration order and Pack:=1 removes padding, so reordering,
    ''' inserting or retyping a field in any of these structures changes the record layout.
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
    ''' <summary>
    ''' The brackets are required because Step is a Visual Basic keyword.
    ''' </summary>
    Friend [Step] As Short = 1
    ''' <summary>
    ''' None and Normal are the only named members of their enums, so these defaults are the only
    ''' named values either field can take.
    ''' </summary>
    Friend Status As DocumentPaths.StatusCode = DocumentPaths.StatusCode.None
    Friend IsPaused As Boolean = False
    Friend Suffix As String = String.Empty
    Friend Level As DocumentPaths.LevelCode = DocumentPaths.LevelCode.Normal
    ''' <summary>
    ''' A Visual Basic Collection is 1-based, so the first entry is Items(1).
    ''' </summary>
    Friend Items As Collection = New Collection()
    Friend IsInitialized As Boolean = False
    Friend IsDirty As Boolean = False
    Friend Depth As Short = 0
    Friend IsLocked As Boolean = False
    Friend IsReady As Boolean = False
    Friend IsHidden As Boolean = False
    Friend IsEnabled As Boolean = False
    Friend IsSaved As Boolean = False
    ''' <summary>
    ''' Read once when the module is first used and not refreshed afterwards.
    ''' </summary>
    Friend OsVersion As System.Version = Environment.OSVersion.Version
    Friend Caption As String = ""
    Friend Signature() As Byte = {4, &H24, &HE, 0, &HFD, 0, 0, 0, &HC2, 1, 0, &H30, &HD, &HA}
    ''' <summary>
    ''' The first argument is alpha, so 255 makes the colour fully opaque.
    ''' </summary>
    Friend HighlightColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 215, 84)
End Module

Module DocumentPaths
    Private BasePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & ""

    Friend Enum StatusCode
        None = 0
    End Enum

    Friend Enum LevelCode
        Normal = 9
    End Enum
End Module

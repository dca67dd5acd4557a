Imports System.Threading
Imports System.Timers
Imports System.ComponentModel


Imports System.Math
''' <summary>
''' One track log with its display settings and statistics; each instance registers itself in
''' AppState.Items under a unique key.
''' </summary>
Public Class frmAnalyse
    ''' <summary>
    ''' Holds the synchronization context of the thread that constructs the form, and is Nothing if
    ''' that thread has none.
    ''' </summary>
    Private ReadOnly context As SynchronizationContext = SynchronizationContext.Current
    Public Event screenHidden As EventHandler
    Friend thisFrm As frmAnalyse
    Private gmIsReady(2) As Boolean 'google map docs, calendar now have docs ready to accept commands 
    Private changed_ As Boolean = False
    Friend SegDelStartIdx As Integer
    Friend SegDelEndIdx As Integer
    Friend backDropFileName As String = String.Empty
    Friend mainClosing As Boolean = False
    Friend angle As Short
    Friend latitudeCorrection As Double
    Friend longitudeCorrection As Double
    Friend altitudeCorrection As Double
Friend MyID As String
    Friend zoom As Single = 1
    Friend latMin As Double
    Friend latMax As Double
    Friend lonMin As Double
    Friend lonMax As Double
    Friend latOffset As Double
    Friend lonOffset As Double
    Friend xOffsetPic As Integer
    Friend yOffsetPic As Integer
    Friend lineWidthDirect As Short = 1
    Friend lineWidthGoogle As Short = 1
    Enum AxisMode
        gpsDistance = 0
        gpsTime = 1
        beginTime = 2
    End Enum
    Friend xAxis As AxisMode = AxisMode.gpsDistance
    Friend startTime As Date
    Friend endTime As Date
    Friend picMapBitMap As Bitmap
    Friend picSpeedBitMap As Bitmap
    Friend picAltBitMap As Bitmap
    Friend picMapImageValid As Boolean = False
    Friend picAltImageValid As Boolean = False
    Friend picSpeedImageValid As Boolean = False
    Friend useOldRoutePicMap As Boolean = False
    Friend useOldAltPicMap As Boolean = False
    Friend useOldSpeedPicMap As Boolean = False
    Friend summaryLocation As Short = 1
    Friend speedLeftMargin As Short = 50
    Friend altLeftMargin As Short = 50
    Friend bottomMargin As Short = 50
    Friend YaxisTop As Short = -1
    Friend yAxisBottom As Short = -1
    Friend YaxisEnable As Boolean = False  'false means both alt and speed Y axis are active 
    Friend fix As Short = 1 'in 1, 2 or 3 D fix
    Public routeCollection As New Collection
    Friend saveFileName As String = StringTable.Lookup(-1605329091)
    Friend inactivity As Single = 0
    Friend consecutiveSegments As Short
    Friend defaultTrace As Short = 1
    Friend orphanedSegments As Short = 1
    Friend displayedDistance As Double
    Friend displayedRecords As Double
    Friend displayedTime As Double
    Friend newRoute As Boolean
    Friend upDirect As Color
    Friend downDirect As Color
    Friend flatDirect As Color
    Friend upGoogle As Color
    Friend downGoogle As Color
    Friend flatGoogle As Color
    Friend totalDistance As Double
    Friend wholeDistance As Double
    Friend vAscending As Single 'max ascending speed (meters/sec) during a log
    Friend vDecending As Single 'max decending speed (meters/sec) during a log
    Friend maxLatGforce As Single
    Friend maxAccellGforce As Single
    Friend maxDecellGforce As Single
    Friend upDistance As Double
    Friend downDistance As Double
    Friend flatDistance As Double
    Friend skiedDistance As Double 'total distance travelled while skiing rather than lifted
    Friend individualDownDist As Double 'distance covered in the longest down traverse
    Friend laps As Short
    Friend topSpeed As Single
    Friend bottomSpeed As Single
    Friend topSpeedUp As Single
    Friend topSpeedDown As Single
    Friend topSpeedFlat As Single
    Friend downSlope As Single 'average slope while downhill
    Friend upSlope As Single 'average slope while uphill
    Friend duration As TimeSpan
    Friend downTime As TimeSpan
    Friend upTime As TimeSpan
    Friend flatTime As TimeSpan
    Friend trimStartIdx As Integer
    Friend trimEndIdx As Integer
    Friend resort As String = String.Empty
    Friend Weather As String = String.Empty
    Friend tripDate As Date = Now
    Friend otherInfo As String = String.Empty
    Friend userDataEnables As Integer
    Friend userDataTitle(4) As String
    Friend userDataDesc(4) As String
    Friend IDname As String = String.Empty
    Friend IDserial As Integer
    'utc in the following array, the UTC adjustments have yet to be applied 
    Friend binData() As BinaryRecords.TimingRecord
    Friend records As Integer
    Friend timeZoneAdjustment As Short = 0 'times in calendar are adjusted by this amount of minutes
    Friend localRecords As Integer
    Friend localBinData() As BinaryRecords.TimingRecord
    Friend mapLocation As Integer = -1
    Friend displayed As Boolean = True
    Friend TotalRunTime As Long
    ''' <summary>
    ''' Per-form trim state; both indices start at -1 and Tolerance at 10 until set.
    ''' </summary>
    NotInheritable Class TrackState
        Friend StartIndex As Integer = -1
        Friend EndIndex As Integer = -1
        Friend Tolerance As Single
        Friend IsDirty As Boolean
        Friend IsActive As Boolean
        Friend PendingCount As Integer
        Friend ProcessedCount As Integer
        Friend Sub New()
            IsDirty = False
            IsActive = False
            Tolerance = 10
            PendingCount = 0
            ProcessedCount = 0
        End Sub
    End Class
    Friend trackData As New TrackState
    ''' <summary>
    ''' an may be Nothing; when given, its identity and user data are copied, only elements 0 to 3
    ''' of the user data arrays.
    ''' </summary>
    Public Sub New(ByRef an As frmAnalyse)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' The key is the formatted current time; if taken, a separator and the lowest free
            ' counter from 1 are appended, e.g. with key and key plus counter 1 taken, counter 2
            ' is used.
            Dim myIDcount As Short = 1
            MyID = Format(Now, StringTable.Lookup(-1605329073))
            If (AppState.Items.Contains(MyID)) Then
                While AppState.Items.Contains(MyID & StringTable.Lookup(-1605329067) & myIDcount)
                    myIDcount += 1
                End While
                MyID = MyID & StringTable.Lookup(-1605329067) & myIDcount
            End If
            If an IsNot Nothing Then
                IDname = an.IDname
                IDserial = an.IDserial
                resort = an.resort
                Weather = an.Weather
                userDataEnables = an.userDataEnables
                userDataTitle(0) = an.userDataTitle(0)
                userDataTitle(1) = an.userDataTitle(1)
                userDataTitle(2) = an.userDataTitle(2)
                userDataTitle(3) = an.userDataTitle(3)
                userDataDesc(0) = an.userDataDesc(0)
                userDataDesc(1) = an.userDataDesc(1)
                userDataDesc(2) = an.userDataDesc(2)
                userDataDesc(3) = an.userDataDesc(3)
            End If
            ' Empty or zero values, copied or not, fall back to the application-wide defaults.
            If (IDname = String.Empty) Then
                IDname = AppState.Suffix
            End If
            If (IDserial = 0) Then
                IDserial = AppState.Counter
            End If
            ' Registering last means an earlier failure skips it; a duplicate key makes
            ' Collection.Add throw, which is traced below and leaves the form unregistered.
            AppState.Items.Add(Me, MyID)
        Catch ex As Exception
            DocumentPaths.devTrace(Me.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' resets the display settings and the data arrays before new data is loaded
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub initialiseForNewData()
        mainClosing = False
        zoom = 1
        lineWidthDirect = 1
        lineWidthGoogle = 2
        YaxisTop = -1  'indicates not initialised
        yAxisBottom = -1
        YaxisEnable = False
        fix = 1
        ' binData keeps one element, so binData.Length is 1 while records is 0.
        ReDim binData(0)
        records = 0
    End Sub

    ''' <summary>
    ''' similar to initialise for new data, but used when trimming data
    ''' </summary>
    ''' <param name="info"></param>
    ''' <remarks>calculates the localBinData() which are copies of binData that are in the range of trimStartIdx to 
    ''' trimEndIdx.  The localBinData are also trimmed to rids of fixes less than what is being used </remarks>
    Friend Sub initialiseBinData(ByRef info As frmAnalyse)
        Dim reportWarning As Boolean = False
        Try
            ' Works on info's arrays and indices but filters by this form's fix, not info.fix.
            With info
                'this function call initialises the local bin data arrays
                If .trimStartIdx = .trimEndIdx Then
                    ' Equal indices give one default element and localRecords 0.
                    ReDim .localBinData(0) : .localRecords = 0 : Exit Sub ' don't let low level reading of 0 records occur
                End If
                Dim localCount As Integer = 0
                ' Only the end index is clamped; a start past the end leaves both loops empty.
                If .trimEndIdx > .binData.Length - 1 Then .trimEndIdx = .binData.Length - 1
                ' The first pass counts qualifying records so the array is sized once.
                For populationCount As Integer = .trimStartIdx To .trimEndIdx
                    If .binData(populationCount).Grade >= fix Then localCount += 1
                Next
                ' Allocates localCount+1 elements; e.g. 5 qualifying records fill indices 0 to 4
                ' and leave index 5 at its default.
                ReDim .localBinData(localCount)
                .localRecords = localCount 'the true number of records (localRecords is zero relative, 1 less than number of data records
                localCount = 0
                For populationCount As Integer = .trimStartIdx To .trimEndIdx
                    If .binData(populationCount).Grade >= fix Then
                        .localBinData(localCount) = .binData(populationCount)
                        ' Total is overwritten with the record's index in binData so each local
                        ' record maps back to its source.
                        .localBinData(localCount).Total = populationCount
                        localCount += 1
                    End If
                Next
                ' Any failure in the time adjustment is ignored, leaving times shifted up to that
                ' point.
                Try
                    'make sure the times for all data points are unique.  If there are 2 data points at the same time (to the nearest millisecond
                    'then change both the times +.2, +.1 seconds respectively so that time clash does not occur
                    For count As Integer = 0 To .localBinData.Length - 2
                        ' A run of equal times keeps the first and shifts the followers by 0.2 s,
                        ' 0.4 s and so on, at most 10 per match and never the last element; e.g.
                        ' three records at T become T, T+0.2 s, T+0.4 s. A shifted time that lands
                        ' on the next record's time is caught when the outer loop reaches it.
                        If .localBinData(count).CreatedAt = .localBinData(count + 1).CreatedAt Then
                            Dim countMilliSeconds As Double = 200 '.2 seconds
                            For innerCount As Integer = 1 To Min(10, .localBinData.Length - 2 - count) 'whats the min distance to the end of the array
                                If .localBinData(count).CreatedAt <> .localBinData(count + innerCount).CreatedAt Then Exit For
                                .localBinData(count + innerCount).CreatedAt = .localBinData(count + innerCount).CreatedAt.AddMilliseconds(countMilliSeconds)
                                countMilliSeconds += 200
                            Next
                        End If
                    Next
                Catch ex As Exception

                End Try
            End With
        Catch ex As Exception
            ' Errors are traced, not rethrown, so callers get no failure signal and the local
            ' arrays may be partly built.
            DocumentPaths.devTrace(Me.Name, ex)
        End Try
    End Sub

End Class

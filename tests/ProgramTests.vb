Imports GPSrollBackFix

''' <summary>
''' Drives the program's own forms as a user would. A modal dialog that a click opens is answered by
''' a timer that the test starts before the click, so no test waits on a person.
''' </summary>
Public Class ProgramTests
    ''' <summary>
    ''' One folder for every test, emptied but never removed: Mono's file dialog opens in the folder it
    ''' last used, and stops on a warning of its own when that folder is gone.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "GPSrollBackFix.Tests")).FullName

    Public Sub New()
        For Each stale As String In Directory.GetFiles(folder)
            File.Delete(stale)
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    ''' <summary>Runs answer on the dialog whose type is typeName once it is shown.</summary>
    Private Shared Function WhenShown(ByVal typeName As String, ByVal answer As Action(Of Form)) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = typeName)
                                   If dialog IsNot Nothing Then
                                       timer.Stop()
                                       answer(dialog)
                                   End If
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>
    ''' Closes the next message box; the function it returns stops the watch and gives back the text,
    ''' Nothing where no message box came.
    ''' </summary>
    Private Shared Function AnswerMessageBox() As Func(Of String)
        Dim text As String = Nothing
        Dim watch As Timer = WhenShown("MessageBoxForm", Sub(box)
                                                             text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                                             box.Close()
                                                         End Sub)
        Return Function()
                   watch.Dispose()
                   Return text
               End Function
    End Function

    ''' <summary>Presses a Browse button and types fileName into the file dialog that it opens.</summary>
    Private Shared Sub Browse(ByVal button As Button, ByVal fileName As String)
        WhenShown("DialogForm", Sub(dialog)
                                    Dim controls = dialog.Controls.Cast(Of Control)()
                                    controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                    controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                End Sub)
        button.PerformClick()
    End Sub

    ''' <summary>
    ''' Chooses both files with the Browse buttons and presses Convert; gives back the text of the
    ''' message box that Convert showed, Nothing where it showed none.
    ''' </summary>
    Private Shared Function ConvertOnTheForm(ByVal source As String, ByVal destination As String) As String
        Using main As New frmMain
            main.Show()
            Browse(Find(Of Button)(main, "cmdSrc"), source)
            Browse(Find(Of Button)(main, "cmdDest"), destination)
            Dim message As Func(Of String) = AnswerMessageBox()
            Find(Of Button)(main, "cmdConvert").PerformClick()
            Return message()
        End Using
    End Function

    ''' <summary>
    ''' A .GPS file in the layout of the README: each record's date, then its other fields as distinct
    ''' bytes around its two strings.
    ''' </summary>
    Private Function WriteGps(ByVal ParamArray dates() As Date) As String
        Dim fileName As String = Path.Combine(folder, "track.gps")
        Using writer As New BinaryWriter(File.Create(fileName))
            writer.Write(AppState.Signature)
            writer.Write(CShort(50))
            writer.Write(dates.Length)
            For Each day As Date In dates
                writer.Write(day.Ticks)
                writer.Write(Enumerable.Range(1, 36).Select(Function(b) CByte(b)).ToArray())
                writer.Write("label " & day.Year)
                writer.Write("caption")
                writer.Write(Enumerable.Range(37, 60).Select(Function(b) CByte(b)).ToArray())
            Next
        End Using
        Return fileName
    End Function

    <Fact>
    Public Sub ConvertIsEnabledOnlyOnceTwoDifferentFilesAreChosen()
        Dim source As String = WriteGps(Now)
        Using main As New frmMain
            main.Show()
            Dim convert As Button = Find(Of Button)(main, "cmdConvert")
            Assert.Equal("GPS rollover Resolve Utility", main.Text)
            Assert.False(convert.Enabled)
            Browse(Find(Of Button)(main, "cmdSrc"), source)
            Assert.Equal("track.gps", Find(Of Label)(main, "lblSrc").Text)
            Assert.False(convert.Enabled)

            ' Mono asks before a Save dialog names a file that exists; that prompt is not this test's subject.
            main.SaveFileDialog1.OverwritePrompt = False
            Dim message As Func(Of String) = AnswerMessageBox()
            Browse(Find(Of Button)(main, "cmdDest"), source)
            Assert.Equal("Same File - No Need for Conversion...", message())
            Assert.False(convert.Enabled)

            Browse(Find(Of Button)(main, "cmdDest"), Path.Combine(folder, "fixed.gps"))
            Assert.Equal("fixed.gps", Find(Of Label)(main, "lblDest").Text)
            Assert.True(convert.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitButtonAndFileExitCloseTheMainForm()
        Dim main As New frmMain
        main.Show()
        Find(Of Button)(main, "cmdClose").PerformClick()
        Assert.True(main.IsDisposed)

        main = New frmMain
        main.Show()
        CType(main.MainMenuStrip.Items("mnuFile"), ToolStripMenuItem).DropDownItems("mnuFileExit").PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutShowsItsLogoAndFolderAndOkHidesIt()
        Dim logo As Image = Nothing
        Dim location As Func(Of String) = Nothing
        Using main As New frmMain
            main.Show()
            WhenShown("frmHelp", Sub(about)
                                     logo = Find(Of PictureBox)(about, "pbLogo").Image
                                     location = AnswerMessageBox()
                                     Find(Of Button)(about, "cmdLocation").PerformClick()
                                     Find(Of Button)(about, "cmdOK").PerformClick()
                                 End Sub)
            main.mnuHelpAbout.PerformClick()
            Assert.NotNull(logo)
            Assert.EndsWith(Application.StartupPath, location())
            Assert.Empty(Application.OpenForms.OfType(Of frmHelp)())
            Assert.True(main.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsItsTextAndOkHidesIt()
        Dim text As String = Nothing
        Using main As New frmMain
            main.Show()
            WhenShown("frmHelpInfo", Sub(help)
                                         text = Find(Of Label)(help, "Label1").Text
                                         Find(Of Button)(help, "cmdOK").PerformClick()
                                     End Sub)
            main.mnuHelpHelp.PerformClick()
            Assert.Contains("1024 weeks", text)
            Assert.Empty(Application.OpenForms.OfType(Of frmHelpInfo)())
            Assert.True(main.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertMovesOnlyRolledBackDatesForward()
        Dim rolledBack As New Date(Now.Year - 16, 12, 31, 23, 59, 58)
        Dim recent As New Date(Now.Year - 15, 1, 1, 0, 0, 1)
        Dim source As String = WriteGps(rolledBack, recent)
        Dim destination As String = Path.Combine(folder, "fixed.gps")
        Assert.Null(ConvertOnTheForm(source, destination))

        Dim expected() As Byte = File.ReadAllBytes(source)
        BitConverter.GetBytes(rolledBack.AddDays(7168).Ticks).CopyTo(expected, 20)
        Assert.Equal(expected, File.ReadAllBytes(destination))
    End Sub

    <Fact>
    Public Sub ConvertOfAFileThatIsNotGpsWritesNothingAndLogsIt()
        Dim source As String = Path.Combine(folder, "notes.gps")
        File.WriteAllText(source, "not a GPS file")
        Dim destination As String = Path.Combine(folder, "fixed.gps")

        Assert.Contains(source, ConvertOnTheForm(source, destination))
        Assert.False(File.Exists(destination))
        Dim log As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "GPSrollBackFix.log")
        Assert.Contains(source, File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub FadeEffectPulsesAndRestoresTheLabel()
        Using form As New Form
            Dim label As New Label With {.Location = New Point(100, 50), .Size = New Size(91, 21), .BackColor = Color.Lime}
            form.Controls.Add(label)
            form.Show()
            Dim fade As New FadeEffect(label)
            fade.StartAnimation()
            Dim largest As Integer = 0
            Dim until As Date = Now.AddSeconds(2)
            While Now < until
                Application.DoEvents()
                largest = Math.Max(largest, label.Width)
                Threading.Thread.Sleep(5)
            End While
            Assert.True(largest > 91)
            Assert.Equal(New Rectangle(100, 50, 91, 21), label.Bounds)
            Assert.Equal(Color.Lime.ToArgb(), label.BackColor.ToArgb())
        End Using
    End Sub
End Class

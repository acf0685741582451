<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real forms and module state; the tests share the ModuleMain globals and the default
''' form instances, which is why the assembly attribute runs them one at a time.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' The project's default form instances, the same objects the menu handlers show.
    ''' </summary>
    Private ReadOnly Property Forms As Calibration_Software.My.MyProject.MyForms
        Get
            Return Calibration_Software.My.MyProject.Forms
        End Get
    End Property

    ' Four samples at 900 and 1000 nm with one temperature; lab values of constituents 1 and 2.
    Private Const Samples As String = "900,1000" & vbLf & "1" & vbLf & "1,-1,10,9,1" & vbLf & "2,0,10,9,2" & vbLf & "3,1,10,9,3" & vbLf & "4,3,10,9,5"

    ''' <summary>
    ''' A unique temp folder per call, so a folder holds only what one test writes.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' A .ks1 file: the count line, a block of five lines a term with its wavelength second, the coefficients.
    Private Shared Sub WriteKs(ByVal file As String, ByVal count As Integer, ByVal waves() As Integer, ByVal ks() As Double)
        ' Example: count 3 and waves {900, 1000, 1001} give one count line, fifteen term lines,
        ' then the coefficients.
        Dim lines As New List(Of String) From {CStr(count)}
        For Each w In waves
            lines.AddRange({"-", CStr(w), "-", "-", "-"})
        Next
        lines.AddRange(ks.Select(Function(k) CStr(k)))
        IO.File.WriteAllLines(file, lines)
    End Sub

    ' Answers the next modal dialog from a timer, as a user would.
    Private Shared Sub Answer(ByVal act As Action(Of Form))
        ' ShowDialog blocks the test, so the check runs on a timer started beforehand, which ticks
        ' inside the dialog's message loop.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim dialog = Application.OpenForms.Cast(Of Form).ToList().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                               If dialog IsNot Nothing Then
                                   t.Stop()
                                   act(dialog)
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Each test that calls this starts from numWavelengths 2, numTemps 1 and the four samples.
    ''' </summary>
    Private Shared Sub LoadSamples()
        Dim file As String = Path.Combine(NewFolder(), "samples.csv")
        IO.File.WriteAllText(file, Samples)
        Assert.True(OpenOWLFile(file))
    End Sub

    <Fact>
    Public Sub StartOpensTheMdiMainWindow()
        ' Runs the startup step through reflection, as OnCreateMainForm and MainForm are not
        ' public.
        Dim app As New Calibration_Software.My.MyApplication()
        app.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
        Dim main = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
        Assert.Same(Forms.FormMain, main)
        Assert.True(Forms.FormMain.IsMdiContainer)
    End Sub

    <Fact>
    Public Sub OpenOpticalDataFileLoadsItAndRefusesAnotherFormat()
        LoadSamples()
        Assert.Equal("samples.csv", FileManager(OWLIndex).Name)
        ' Index 0 is unused; the wavelengths fill indexes 1 and 2.
        Assert.Equal({0, 900, 1000}, Wavelength)
        Assert.Equal(1, numTemps)
        Assert.Equal(4, numKs)
        With SampleFiles(FileManager(OWLIndex).sIndex)
            Assert.Equal(4, .numSamples)
            Assert.Equal({0.0, 4, 3}, .SampleArray(4).OD)
            Assert.Equal(10.0, .SampleArray(4).Temp(1))
            Assert.Equal(5.0, .SampleArray(4).Con(2))
            ' The fourth sample lists two lab values, so constituents 3 to 12 read 0.
            Assert.Equal(0.0, .SampleArray(4).Con(12))
        End With

        Dim bad As String = Path.Combine(NewFolder(), "bad.csv")
        ' The temperature count, one, is not a whole number, so the file is refused.
        IO.File.WriteAllText(bad, "900,1000" & vbLf & "one" & vbLf & "1,2,3")
        Assert.False(OpenOWLFile(bad))
        Assert.Equal("samples.csv", FileManager(OWLIndex).Name)
        Assert.Equal(2, numWavelengths)
    End Sub

    <Fact>
    Public Sub TransferReportsEachFittingKsFileOnce()
        LoadSamples()
        Dim dir As String = NewFolder()
        ' Only a and b keep count 3 with 900, 1000, 1001; the other three each change one of those
        ' and are expected to be left out.
        WriteKs(Path.Combine(dir, "a.ks1"), 3, {900, 1000, 1001}, {0, 1, 0, 0})
        WriteKs(Path.Combine(dir, "b.ks1"), 3, {900, 1000, 1001}, {1, 0, 1, 0.1})
        WriteKs(Path.Combine(dir, "count.ks1"), 4, {900, 1000, 1001}, {1, 0, 1, 0.1})
        WriteKs(Path.Combine(dir, "wave.ks1"), 3, {900, 950, 1001}, {1, 0, 1, 0.1})
        WriteKs(Path.Combine(dir, "temp.ks1"), 3, {900, 1000, 1002}, {1, 0, 1, 0.1})

        Forms.FormMain.Show()
        Forms.FormMain.TransferToolStripMenuItem.PerformClick()
        Dim transfer = Forms.FormTransfer
        Assert.Equal("Optical Data File: samples.csv", transfer.LblODFile.Text)
        Assert.Equal(12, transfer.cmbCons.Items.Count)

        ' With no folder and no constituent chosen, Start must leave owlText as it was.
        owlText = "untouched"
        transfer.btnStart.PerformClick()
        Assert.Equal("untouched", owlText)

        transfer.TxtKSFile.Text = dir
        ' Index 1 picks constituent 2, whose lab values are 1, 2, 3, 5.
        transfer.cmbCons.SelectedIndex = 1
        ' Two runs, two lines each: a run replaces earlier results rather than adding to them.
        For run = 1 To 2
            transfer.btnStart.PerformClick()
            Dim lines = Forms.FormOWLSResults.txtResults.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(2, lines.Length)
            ' a.ks1 predicts the OD at 900 nm, 1, 2, 3, 4, against 1, 2, 3, 5, so Bias = (0 + 0 +
            ' 0 - 1) / 4 = -0.25, SEP = sqrt(0.75 / 3) = 0.5 and R2 = 6.5^2 / (8.75 * 5) = 0.9657.
            Assert.Contains("a.ks1" & vbTab & "Bias: -0.2500" & vbTab & "SEP: 0.5000" & vbTab & "R2: 0.9657", lines)
            ' b.ks1 gives 1 + OD at 1000 nm + 0.1 * 10, which is 1, 2, 3, 5 and matches the lab
            ' values exactly.
            Assert.Contains("b.ks1" & vbTab & "Bias: 0.0000" & vbTab & "SEP: 0.0000" & vbTab & "R2: 1.0000", lines)
        Next
    End Sub

    <Fact>
    Public Sub ResultsOpenAsMdiChildShowingTheText()
        Forms.FormMain.Show()
        owlText = "the analysis"
        Dim results As New Calibration_Software.FormOWLSResults()
        results.Show()
        Assert.Same(Forms.FormMain, results.MdiParent)
        ' The results window is three quarters of the main window's width and half its height,
        ' rounded down.
        Assert.Equal(Math.Floor(Forms.FormMain.Width * 0.75), results.Width)
        Assert.Equal(Math.Floor(Forms.FormMain.Height * 0.5), results.Height)
        Assert.Equal("the analysis", results.txtResults.Text)
        Assert.True(results.txtResults.ReadOnly)
    End Sub

    <Fact>
    Public Sub PrintRunsOverPagesAfterOkAndNoneAfterCancel()
        Dim results = Forms.FormOWLSResults
        results.txtResults.Text = String.Join(vbCrLf, Enumerable.Range(1, 150).Select(Function(i) "line " & i))
        ' The preview controller renders pages without a printer and the handler counts them; 150
        ' lines must run past one page.
        results.PrintDocument.PrintController = New Drawing.Printing.PreviewPrintController()
        Dim pages As Integer
        AddHandler results.PrintDocument.PrintPage, Sub() pages += 1

        Answer(Sub(dialog) dialog.DialogResult = DialogResult.OK)
        Forms.FormMain.PrintToolStripMenuItem.PerformClick()
        Assert.True(pages > 1)

        pages = 0
        Answer(Sub(dialog) dialog.DialogResult = DialogResult.Cancel)
        Forms.FormMain.PrintToolStripMenuItem.PerformClick()
        Assert.Equal(0, pages)
    End Sub

    <Fact>
    Public Sub TextInputReturnsWhatWasTypedAfterOkAndNothingAfterCancel()
        ' txtTitle and txtLength must be set before the dialog opens; they become its caption and
        ' the text box's MaxLength.
        txtTitle = "Name"
        txtLength = 3
        Answer(Sub(dialog)
                   CType(dialog, Calibration_Software.FormTextInput).TextInput.Text = "abc"
                   CType(dialog, Calibration_Software.FormTextInput).ButtonOK.PerformClick()
               End Sub)
        Forms.FormTextInput.ShowDialog()
        Assert.Equal("Name", Forms.FormTextInput.Text)
        Assert.Equal(3, Forms.FormTextInput.TextInput.MaxLength)
        Assert.Equal("abc", txtResponse)

        Answer(Sub(dialog)
                   CType(dialog, Calibration_Software.FormTextInput).TextInput.Text = "xyz"
                   CType(dialog, Calibration_Software.FormTextInput).ButtonCancel.PerformClick()
               End Sub)
        Forms.FormTextInput.ShowDialog()
        ' Cancel leaves txtResponse empty even though xyz was typed.
        Assert.Equal("", txtResponse)
    End Sub

    <Fact>
    Public Sub CalculateScalesTheSumAndAddsTheBias()
        ' Calculate reads numWavelengths and numTemps, so loading the samples sets them to 2 and
        ' 1, matching the arrays passed here.
        LoadSamples()
        ' 2 * (1 + 0.5 * 4 + 2 * 3 + 0.1 * 10) + 3
        Assert.Equal(23.0, Calculate({0, 4, 3}, {0, 10}, {1, 0.5, 2, 0.1}, 2, 3), 9)
    End Sub

End Class

Public Module ModuleMain

    ' An open file: its name and its index into SampleFiles.
    Public Structure ManagedFile
        Public Name As String
        Public sIndex As Integer
    End Structure

    ' One sample: OD(1..numWavelengths), Temp(1..numTemps) and the lab values Con(1..12).
    Public Structure Sample
        Public OD() As Double
        Public Temp() As Double
        Public Con() As Double
    End Structure

    ' The samples of an optical data file, in SampleArray(1..numSamples).
    Public Structure SampleFile
        Public numSamples As Integer
        Public SampleArray() As Sample
    End Structure

    ' The coefficients of a .ks1 file: Ks(0) the constant, then one a wavelength, then one a temperature.
    Public Structure KSFile
        Public Ks() As Double
        Public isDirty As Boolean
        Public FileName As String
    End Structure

    Public Structure Stats
        Public Bias As Double
        Public SEP As Double
        Public R2 As Double
    End Structure

    ' FormTextInput: the caller sets txtTitle and txtLength and reads txtResponse.
    Public txtTitle As String
    Public txtLength As Integer
    Public txtResponse As String

    ' The analysis text that FormOWLSResults shows.
    Public owlText As String

    ' The loaded optical data file.
    Public FileManager(0) As ManagedFile
    Public OWLIndex As Integer
    Public SampleFiles(0) As SampleFile
    Public Wavelength() As Integer
    Public numWavelengths As Integer
    Public numTemps As Integer
    Public numKs As Integer

    ' The constituent to predict, 1 to 12.
    Public predCon As Integer

    Public Function Calculate(ByVal OD() As Double, ByVal Temp() As Double, ByVal Ks() As Double, ByVal slope As Double, ByVal bias As Double) As Double
        Dim sum As Double = Ks(0)
        For w = 1 To numWavelengths
            sum = sum + Ks(w) * OD(w)
        Next
        For t = 1 To numTemps
            sum = sum + Ks(numWavelengths + t) * Temp(t)
        Next
        Return slope * sum + bias
    End Function

    ' Compares Pred with Lab over indexes 1 to UBound: the mean and the standard deviation of
    ' Pred - Lab, and the squared correlation of the two.
    Public Sub Analyze(ByVal Lab() As Double, ByVal Pred() As Double, ByRef pStats As Stats)
        Dim n As Integer = UBound(Lab)
        Dim meanL, meanP, sumDD, sumLL, sumPP, sumLP As Double
        For i = 1 To n
            meanL = meanL + Lab(i) / n
            meanP = meanP + Pred(i) / n
        Next
        pStats.Bias = meanP - meanL
        For i = 1 To n
            sumDD = sumDD + (Pred(i) - Lab(i) - pStats.Bias) ^ 2
            sumLL = sumLL + (Lab(i) - meanL) ^ 2
            sumPP = sumPP + (Pred(i) - meanP) ^ 2
            sumLP = sumLP + (Lab(i) - meanL) * (Pred(i) - meanP)
        Next
        pStats.SEP = Math.Sqrt(sumDD / (n - 1))
        pStats.R2 = sumLP ^ 2 / (sumLL * sumPP)
    End Sub

    ' Loads an optical data file of comma-separated text: line 1 the wavelengths, line 2 the number
    ' of temperatures a sample, then a line a sample with its ODs, its temperatures and the lab
    ' values of constituents 1 to 12 (those left off read 0). A file not in this form is refused
    ' and what was loaded stays.
    Public Function OpenOWLFile(ByVal FileName As String) As Boolean

        Dim lines As New List(Of String)
        Dim fields() As String
        Dim wl() As Integer
        Dim nW, nT, i, k As Integer
        Dim sf As SampleFile

        OpenOWLFile = False

        For Each str As String In IO.File.ReadAllLines(FileName)
            If str.Trim <> "" Then lines.Add(str)
        Next
        If lines.Count < 3 Then Exit Function

        fields = lines(0).Split(","c)
        nW = fields.Length
        ReDim wl(nW)
        For i = 1 To nW
            If fields(i - 1).Trim <> CStr(Int(Val(fields(i - 1)))) Then Exit Function
            wl(i) = Val(fields(i - 1))
        Next i

        If lines(1).Trim <> CStr(Int(Val(lines(1)))) Or Val(lines(1)) < 0 Then Exit Function
        nT = Val(lines(1))

        sf.numSamples = lines.Count - 2
        ReDim sf.SampleArray(sf.numSamples)
        For k = 1 To sf.numSamples
            fields = lines(k + 1).Split(","c)
            If fields.Length < nW + nT Or fields.Length > nW + nT + 12 Then Exit Function
            With sf.SampleArray(k)
                ReDim .OD(nW)
                ReDim .Temp(nT)
                ReDim .Con(12)
                For i = 0 To fields.Length - 1
                    If i < nW Then
                        .OD(i + 1) = Val(fields(i))
                    ElseIf i < nW + nT Then
                        .Temp(i - nW + 1) = Val(fields(i))
                    Else
                        .Con(i - nW - nT + 1) = Val(fields(i))
                    End If
                Next i
            End With
        Next k

        Wavelength = wl
        numWavelengths = nW
        numTemps = nT
        numKs = nW + nT + 1
        SampleFiles(OWLIndex) = sf
        FileManager(OWLIndex).Name = IO.Path.GetFileName(FileName)
        FileManager(OWLIndex).sIndex = OWLIndex

        OpenOWLFile = True

    End Function

End Module

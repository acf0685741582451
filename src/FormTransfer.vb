Imports System.IO

Public Class FormTransfer

    Private KT(100) As KSFile
    Private Ki As Integer
    Private Kmax As Integer
    Private pStats As Stats
    Private PResults() As Double
    Private PLab() As Double

    Private Sub FormTransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FileManager(OWLIndex).Name = "" Then
            LblODFile.Text = "Optical Data File: "
        Else
            LblODFile.Text = "Optical Data File: " & FileManager(OWLIndex).Name
        End If

        For i = 1 To 12
            cmbCons.Items.Add(CStr(i))
        Next

        cmbCons.SelectedIndex = 0

        Ki = 0
        Kmax = 100

    End Sub

    Private Sub BtnKSFile_Click(sender As Object, e As EventArgs) Handles BtnKSFile.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TxtKSFile.Text = FolderBrowserDialog1.SelectedPath

        End If


    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim x As Integer

        ' With no folder chosen nothing runs.
        If TxtKSFile.Text = "" Then
            Exit Sub
        End If

        ' Constituents are numbered from 1, the list from 0.
        predCon = cmbCons.SelectedIndex + 1
        owlText = ""


        'Before anything load the Ks files
        LoadKFiles()

        'Start the predictions. 
        For x = 1 To Kmax
            Predict(x - 1)

        Next

        ' An MDI child before it shows: under Mono, one made a child in its Load breaks later dialogs once closed.
        FormOWLSResults.MdiParent = FormMain
        FormOWLSResults.Show()
        FormOWLSResults.Activate()
        FormOWLSResults.txtResults.Text = owlText

  
    End Sub


    Private Sub LoadKFiles()

        Dim numLoaded As Integer
        Dim d As New DirectoryInfo(TxtKSFile.Text)
        Dim f As FileInfo

        'Get all the fileInfo's from the directory.
        Dim files() As FileInfo = d.GetFiles()
        Dim ext As String

        ' Each load fills KT anew from slot 0.
        Ki = 0
        Kmax = UBound(KT)

        For Each f In files

            ext = System.IO.Path.GetExtension(f.Name)

            'Load only .ks1 files
            If ext = ".ks1" Then

                If OpenKSFile(f.FullName) = True Then
                    numLoaded = numLoaded + 1

                End If

            End If
        Next

        ' Only accepted files are predicted, as sets 0 to Kmax - 1.
        Kmax = Ki

    End Sub

    

    Private Function OpenKSFile(ByVal FileName As String) As Boolean

        Dim l As Integer
        Dim str As String
        Dim i As Integer
        Dim KList As List(Of String)

        OpenKSFile = False

        Dim recStream As New StreamReader(FileName)

        'Read the first line of the KFile to find how many Ks are present. 
        str = recStream.ReadLine()

        'Check to make sure all that is loaded is the correct.
        If Val(str) <> numKs - 1 Then

            ' A file whose first line is not numKs - 1 is skipped and not counted.
            recStream.Close()
            Exit Function

        End If

        KList = New List(Of String)

        Do While Not str Is Nothing

            KList.Add(str)
            str = recStream.ReadLine

        Loop
        recStream.Close()


        l = 2
        For i = 1 To numWavelengths
            ' KList(0) is the count line; wavelengths are checked every fifth line from index 2,
            ' and any mismatch rejects the file.
            If Wavelength(i) <> CInt(KList(l)) Then

                Exit Function

            End If
            l = l + 5
        Next i

        For i = 1 To numTemps

            ' Temperature entries must equal the last wavelength plus 1, 2, ... numTemps, e.g.
            ' 1001 and 1002 after a last wavelength of 1000.
            If Wavelength(numWavelengths) + i <> CInt(KList(l)) Then

                Exit Function

            End If
            l = l + 5
        Next i

        ' Coefficients start four lines after the last header entry. For example, 3 wavelengths
        ' and 2 temperatures put headers at list indexes 2, 7, 12, 17 and 22, leaving l at 27, so
        ' reading starts at 26.
        l = l - 1

        ReDim KT(Ki).Ks(numKs)

        'Place everything in the list into the KFile structure. One stuct for each predicted. 
        For i = 1 To numKs

            KT(Ki).Ks(i - 1) = Val(KList(l))
            l = l + 1

        Next i

        KT(Ki).isDirty = False
        KT(Ki).FileName = FileName

        Ki = Ki + 1
        ' When the next free slot reaches Kmax, KT grows by 100, keeping loaded sets.
        If Ki = Kmax Then

            Kmax = Kmax + 100
            ReDim Preserve KT(Kmax)

        End If

        OpenKSFile = True

   

    End Function

    Private Sub Predict(ByVal kx As Integer)

        Dim i, j, k As Integer

        i = FileManager(OWLIndex).sIndex

        ' Samples fill indexes 1 to numSamples; index 0 stays zero.
        ReDim PResults(SampleFiles(i).numSamples)
        ReDim PLab(SampleFiles(i).numSamples)

        j = 1
        For k = 1 To SampleFiles(i).numSamples
            PResults(j) = Calculate(SampleFiles(i).SampleArray(k).OD, SampleFiles(i).SampleArray(k).Temp, KT(kx).Ks, 1, 0)
            PLab(j) = SampleFiles(i).SampleArray(k).Con(predCon)
            j = j + 1
        Next

        Call Analyze(PLab, PResults, pStats)
        owlText = owlText & Path.GetFileName(KT(kx).FileName) & vbTab & "Bias: " & Format(pStats.Bias, "0.0000") & _
            vbTab & "SEP: " & Format(pStats.SEP, "0.0000") & vbTab & "R2: " & Format(pStats.R2, "0.0000") & vbCrLf


    End Sub

End Class

' The module's shared arrays and the award column are one state for the whole program, so the
' tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LoTWcreditTests
    Implements IDisposable
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly LoTWPath As String = Path.Combine(Folder, "credits.adi")
    Private ReadOnly NoIgnoreFile As String = Path.Combine(Folder, "IGNORETHESE.NIL")

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ' A LoTW credit file row: number 1-12, type 13-16, band 41-43, mode 51-56, call 62-73, date
    ' 78-87 and time 89-96.
    Private Shared Function LoTWRow(ByVal Number As String, ByVal Type As String, ByVal Band As String, ByVal Mode As String, ByVal QSOCall As String) As String
        Return Number.PadRight(12) & Type.PadRight(28) & Band.PadRight(10) & Mode.PadRight(11) & QSOCall.PadRight(16) & "2020-05-05 12:34:56"
    End Function

    ' A DXQ record: date, time, call, band and mode in 1-35, Cnfm at 119, an empty date at 120-127
    ' and the DXCC flags at 160-162.
    Private Shared Function DXQRow(ByVal QSOCall As String, ByVal Band As String, ByVal Mode As String, ByVal Award As String) As String
        Return ("20200505123456" & QSOCall.PadRight(12) & Band & Mode.PadRight(6)).PadRight(118) & "N" & Space(40) & Award & Space(20)
    End Function

    <Fact>
    Sub FormStartsOnDXCCAndEachAwardSetsItsColumn()
        Using Form As New Form1
            Assert.Equal(160, InsertColumn)
            Assert.False(Form.UpdateDXQButton.Enabled)
            Assert.StartsWith("3. Choose the award", Form.AwardLabel.Text)
            Form.WAZawardRButton.Checked = True
            Assert.Equal(172, InsertColumn)
            Form.WASawardRButton.Checked = True
            Assert.Equal(169, InsertColumn)
            Form.WPXawardRButton.Checked = True
            Assert.Equal(175, InsertColumn)
            Form.VUCCawardRButton.Checked = True
            Assert.Equal(166, InsertColumn)
        End Using
    End Sub

    <Fact>
    Sub LoTWFileKeepsNumberedLoTWAndCardRecordsOnly()
        QSOIgnoreArray = QSOIgnoreFileRead(NoIgnoreFile)
        Assert.Equal(0, QSOIgnoreArray.Length)
        File.WriteAllLines(LoTWPath, {"Number      Type", LoTWRow("1001", "lotw", "20M", "CW", "VK2AAA"),
            LoTWRow("1002", "CARD", "20M", "CW", "VK2BBB"), LoTWRow("QSO3", "LOTW", "20M", "CW", "VK2CCC"),
            LoTWRow("1004", "LOTW", "20M", "CW", "VK2DDD").Substring(0, 87), LoTWRow("1005", "QSO ", "20M", "CW", "VK2EEE")})
        LoTWArray = LoTWFileRead(LoTWPath)
        Assert.Equal(2, LoTWArray.Length)
        Assert.Equal(1, CountCreditType("LOTW"))
        Assert.Equal(1, CountCreditType("CARD"))
        ' An ADIF file, the wrong format, gives no records and so the zero counts that the file
        ' dialog's handler warns of.
        File.WriteAllLines(LoTWPath, {"<CALL:6>VK2AAA <QSO_DATE:8>20200505 <QSL_RCVD:1>Y", "<eor>"})
        LoTWArray = LoTWFileRead(LoTWPath)
        Assert.Equal(0, LoTWArray.Length)
        ' ADIFfieldNames gives the name of each field line after the header's end.
        File.WriteAllLines(LoTWPath, {"<PROGRAMID:4>LoTW", "<EOH>", "<CALL:6>VK2AAA", "<BAND:3>20M", "<QSL_RCVD:1>Y", "<eor>"})
        Assert.Equal({"CALL", "BAND", "QSL_RCVD"}, CType(ADIFfieldNames(LoTWPath), String()))
    End Sub

    ' Shows the form and runs its search as the update button does, pumping messages until it ends.
    Private Shared Sub RunSearch(ByVal Form As Form1)
        Form.Show()
        Form.SearchBackgroundWorker.RunWorkerAsync()
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do While Form.SearchBackgroundWorker.IsBusy And DateTime.Now < Deadline
            Windows.Forms.Application.DoEvents()
        Loop
        Assert.False(Form.SearchBackgroundWorker.IsBusy)
        Assert.True(Form.DoneButton.Visible)
    End Sub

    <Fact>
    Sub IgnoreFileDropsTheQSOsItLists()
        Dim IgnorePath As String = Path.Combine(Folder, "ignore.nil")
        File.WriteAllLines(IgnorePath, {"Number,Date,Time,Call,Band,Mode", "1002        ,20200505,'123456',VK2BBB      , 20,CW    "})
        QSOIgnoreArray = QSOIgnoreFileRead(IgnorePath)
        Assert.Equal(2, QSOIgnoreArray.Length)
        File.WriteAllLines(LoTWPath, {LoTWRow("1001", "LOTW", "20M", "CW", "VK2AAA"), LoTWRow("1002", "LOTW", "20M", "CW", "VK2BBB"),
            LoTWRow("10020", "CARD", "20M", "CW", "VK2CCC")})
        LoTWArray = LoTWFileRead(LoTWPath)
        Assert.Equal(2, LoTWArray.Length)
        Assert.StartsWith("1001 ", LoTWArray(0))
        Assert.StartsWith("10020 ", LoTWArray(1))
        Assert.Equal(1, CountCreditType("LOTW"))
        Assert.Equal(1, CountCreditType("CARD"))
    End Sub

    <Fact>
    Sub UpdateMarksTheLogAndWritesNilAndAuditFiles()
        Dim DXQPath As String = Path.Combine(Folder, "log.DXQ")
        Dim Today As String = DateTime.Now.ToString("yyyyMMdd")
        File.WriteAllLines(LoTWPath, {LoTWRow("1001", "LOTW", "20M", "CW", "VK2AAA"), LoTWRow("1002", "LOTW", "40M", "PHONE", "VK2BBB"),
            LoTWRow("1003", "LOTW", "20M", "DATA", "VK2CCC"), LoTWRow("1004", "CARD", "15M", "SSB", "VK2DDD"),
            LoTWRow("1005", "LOTW", "20M", "CW", "VK2ZZZ"), LoTWRow("1006", "CARD", "20M", "CW", "VK2YYY"),
            LoTWRow("1007", "LOTW", "20M", "CW", "VK2EEE")})
        Dim Log As String() = {DXQRow("VK2AAA", " 20", "CW", "NSS"), DXQRow("VK2BBB", " 40", "SSB", "NNN"),
            DXQRow("VK2CCC", " 20", "PSK31", "SSS"), DXQRow("VK2DDD", " 15", "SSB", "SNN"),
            DXQRow("VK2EEE", " 20", "CW", "NSN"), DXQRow("VK2EEE", " 20", "CW", "NSN"), "short line"}
        File.WriteAllLines(DXQPath, Log)
        Using Form As New Form1
            QSOIgnoreArray = QSOIgnoreFileRead(NoIgnoreFile)
            Form.LoTWfilenameTextBox.Text = LoTWPath
            LoTWArray = LoTWFileRead(Form.LoTWfilenameTextBox.Text)
            Form.DXQfilenameTextBox.Text = DXQPath
            DXQArray = DXQFileRead(Form.DXQfilenameTextBox.Text)
            Assert.True(Form.UpdateDXQButton.Enabled)
            RunSearch(Form)
            Assert.Equal("Processing 7 of 7 LoTW Award Credits", Form.ProgressBarTextBox.Text)
            Assert.Equal("2", Form.NILerrorTextBox.Text)
        End Using

        Dim Written As String() = File.ReadAllLines(DXQPath)
        Assert.Equal(Log.Length, Written.Length)
        ' LoTW: S positions become C, Cnfm becomes Y and the empty date today's.
        Assert.Equal("NCC", Mid(Written(0), 160, 3))
        Assert.Equal("Y" & Today, Mid(Written(0), 119, 9))
        Assert.Equal("CCC", Mid(Written(1), 160, 3))
        Assert.Equal("CCC", Mid(Written(2), 160, 3))
        ' A card only turns S into C; Cnfm and the date stay.
        Assert.Equal("CNN", Mid(Written(3), 160, 3))
        Assert.Equal("N" & Space(8), Mid(Written(3), 119, 9))
        Assert.Equal("NCN", Mid(Written(4), 160, 3))
        Assert.Equal(Log(5), Written(5))
        Assert.Equal(Log(6), Written(6))

        Assert.Equal({"Number,Date,Time,Call,Band,Mode",
            "1005        ,20200505,'123456',VK2ZZZ      , 20,CW    ",
            "1006        ,20200505,'        ',VK2YYY      , 20,CW    "}, File.ReadAllLines(LoTWPath & ".NIL"))

        Dim Audit As String() = File.ReadAllLines(LoTWPath & "_AUDIT.CSV")
        Assert.Equal(8, Audit.Length)
        Assert.StartsWith("1001        ,VK2AAA      ,20200505 123456  20 CW    ,LOTW,Award (160) was NSS - set to NCC,Cnfm (119) was N - set to Y,Date (120) was empty", Audit(1))
        ' A card credit has no time: eight spaces in place of hhmmss.
        Assert.StartsWith("1004        ,VK2DDD      ,20200505           15 SSB   ,CARD,Award (160) was SNN - set to CNN", Audit(4))
        Assert.EndsWith(",NIL - Not In DX4Win Log,No exact match for this LoTW record", Audit(5))
        Assert.EndsWith(",Duplicate QSO in DXQ file,This duplicate record not updated", Audit(7))

        ' A search that throws, here as the .NIL file cannot be written, says so beside Done.
        File.Delete(LoTWPath & ".NIL")
        Directory.CreateDirectory(LoTWPath & ".NIL")
        Using Form As New Form1
            Form.LoTWfilenameTextBox.Text = LoTWPath
            Form.DXQfilenameTextBox.Text = DXQPath
            RunSearch(Form)
            Assert.StartsWith("Update failed: ", Form.ProgressBarTextBox.Text)
        End Using
    End Sub
End Class

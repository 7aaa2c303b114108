Imports System.IO

Public Class Form1

    Sub New()
        InitializeComponent()
        UpdateDXQButton.Enabled = False
        ' Setting Checked here raises DXCCawardRButton_CheckedChanged, so InsertColumn starts at
        ' 160 before the user picks an award.
        DXCCawardRButton.Checked = True
        ProgressBox.Visible = False
        AwardLabel.Visible = True
        DoneButton.Visible = False
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DoWork reads the file name boxes from the worker thread, so this switch keeps WinForms
        ' from raising cross-thread InvalidOperationException for those reads. Its writes to the
        ' form go through Invoke.
        CheckForIllegalCrossThreadCalls = False
        ' Read once at startup, so edits to the ignore file during a session are not seen until
        ' the program is restarted.
        QSOIgnoreArray = QSOIgnoreFileRead("IGNORETHESE.NIL")   'load in contents of ignore file at program startup
    End Sub
    Private Sub LOTWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LOTWButton.Click
        LoTWadifFile.ShowDialog()   'Activate the Open File dialog box to choose input LoTW ADIF file
    End Sub
    Private Sub LoTWfilenameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoTWfilenameTextBox.TextChanged
        ' The update button is enabled only while both paths name existing files; the DXQ handler
        ' below applies the same test.
        If My.Computer.FileSystem.FileExists(DXQfilenameTextBox.Text) And My.Computer.FileSystem.FileExists(LoTWfilenameTextBox.Text) Then
            UpdateDXQButton.Enabled = True
        Else
            UpdateDXQButton.Enabled = False
        End If
    End Sub
    Private Sub DXQfilenameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DXQfilenameTextBox.TextChanged
        If My.Computer.FileSystem.FileExists(DXQfilenameTextBox.Text) And My.Computer.FileSystem.FileExists(LoTWfilenameTextBox.Text) Then
            UpdateDXQButton.Enabled = True
        Else
            UpdateDXQButton.Enabled = False
        End If
    End Sub
    Private Sub LoTWadifFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LoTWadifFile.FileOk
        LoTWfilenameTextBox.Text = LoTWadifFile.FileName    'Update the textbox when you actually select a file in the Open File dialog box
        LoTWArray = LoTWFileRead(LoTWfilenameTextBox.Text)   'Read into the array the contents of the selected LoTW ADIF file
        'initial editbox contents are credit types
        LoTWcreditTextBox.Text = CountCreditType("LOTW")
        CardcreditTextBox.Text = CountCreditType("CARD")
        'revert if need be
        If Me.LoTWcreditTextBox.Text = "0" And Me.CardcreditTextBox.Text = "0" Then  'this is a hack, should call this When searching is complete, not for all partial counts
            MsgBox("There is something wrong with the format of your LoTW Query ADIF file. Are you sure it is the right file? Please select a different file.")
            ' Clearing the path raises TextChanged, which disables the update button again.
            LoTWfilenameTextBox.Text = ""   'reset to base state
        End If
        'reinitialize for search counts of NIL and updates
        CardcreditTextBox.Text = CountCreditType("CARD")
    End Sub
    Private Sub DXQexportFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DXQexportFile.FileOk
        DXQfilenameTextBox.Text = DXQexportFile.FileName    'Update the textbox when you actually select a file in the Open File dialog box
    End Sub
    Private Sub DXQButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DXQButton.Click
        DXQexportFile.ShowDialog()  'Activate the Open File dialog box to choose the DX4Win DXQ log file
        ' ShowDialog returns after FileOk has set the textbox, so this reads the newly chosen
        ' file; on Cancel it rereads whatever path is already in the box.
        DXQArray = DXQFileRead(DXQfilenameTextBox.Text) 'Read into the array the contents of the selected DX4Win DXQ log file
    End Sub
    Private Sub UpdateDXQButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateDXQButton.Click
        DXQfilenameTextBox.Enabled = False
        DXQButton.Enabled = False
        LoTWfilenameTextBox.Enabled = False
        LOTWButton.Enabled = False
        AwardBox.Enabled = False
        ProgressBarTextBox.Visible = True
        UpdateDXQButton.Enabled = False
        UpdateDXQButton.Visible = False
        AwardLabel.Visible = False
        LoTWFilePointer = 0
        DXQFilePointer = 0
        NILFilePointer = 0
        LoTWCreditCount = 0
        CARDCreditCount = 0
        NILCount = 0
        If QSOIgnoreArray.Length > 0 Then
            MsgBox("These results will not include the " & QSOIgnoreArray.Length & " QSOs found in your IGNORETHESE.NIL file")
        Else
            MsgBox("No IGNORETHESE.NIL file found. You may find it helpful to exclude certain QSOs after examining your NIL file. See documentation for details.")
        End If
        ' RunWorkerAsync returns at once, so the lines below run while the search is still going;
        ' the update button stays disabled so it cannot be started twice.
        SearchBackgroundWorker.RunWorkerAsync() 'Do this using the BackgroundWorker
        DXQfilenameTextBox.Enabled = False
        DXQButton.Enabled = False
        LoTWfilenameTextBox.Enabled = False
        LOTWButton.Enabled = False
        AwardBox.Enabled = False
        UpdateDXQButton.Enabled = False
        ' ProgressBox and AwardLabel sit in the same area of the form, so only one of them is
        ' shown at a time.
        ProgressBox.Visible = True
        AwardLabel.Visible = False
    End Sub

    Private Sub DoneButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneButton.Click
        Me.Close()
    End Sub
    Private Sub CancelButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        Me.Close()
    End Sub
    Private Sub DXCCawardRButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DXCCawardRButton.CheckedChanged
        ' InsertColumn is the 1-based start of the three-character award flag field in each DXQ
        ' record, one position each for band, mixed and mode. Each of these handlers also runs
        ' when its button is unchecked.
        InsertColumn = 160
    End Sub
    Private Sub WAZawardRButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WAZawardRButton.CheckedChanged
        InsertColumn = 172
    End Sub
    Private Sub WASawardRButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WASawardRButton.CheckedChanged
        InsertColumn = 169
    End Sub
    Private Sub WPXawardRButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WPXawardRButton.CheckedChanged
        InsertColumn = 175
    End Sub
    Private Sub VUCCawardRButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VUCCawardRButton.CheckedChanged
        InsertColumn = 166
    End Sub
    Private Sub SearchBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchBackgroundWorker.DoWork
        Dim DXQIndex As Integer     'point to current QSO in DX4Win records
        Dim DXQStartIndex As Integer    'point to first occurance of this callsign in the DX4Win records
        Dim DXQcallcount As Integer    'number of occurances of matching indexed callsign in the DX4Win records
        Dim DXQStartPtr As Integer      'point to the DX4Win record being compared
        Dim QSOFound As Boolean     'flag if LoTW QSO record was found in DX4Win log 
        Dim AwardAlreadyCredited As Boolean   'flag if an award credit has already been claimed by a prior QSO 
        Dim DuplicateQSOs As Integer    'flag if there are two dupliacte QSOs in the DX4Win log that match one QSO from LoTW
        Dim Today As String             'today's date in 00000000 format for marking updates in the audit file
        Dim CurrentDateTime As DateTime
        Dim LoTWIndex As Integer
        CurrentDateTime = DateTime.Now
        ' Builds yyyymmdd, zero-padding month and day, e.g. month 3 gives "03". It must be exactly
        ' 8 characters, because it fills columns 120-127 of the record.
        Today = CurrentDateTime.Year & Microsoft.VisualBasic.Right("00" & CurrentDateTime.Month, 2) & Microsoft.VisualBasic.Right("00" & CurrentDateTime.Day, 2)
        'these arrays are parallel so use SAME subscripts for each array
        Dim NILArray(LoTWArray.Length)  'dimension NIL file as large as needed
        NILArray(0) = ("Number,Date,Time,Call,Band,Mode")
        'These two arrays track awards credited to each QSO
        Dim AuditArray(LoTWArray.Length)  'dimension AUDIT file as large as needed
        AuditArray(0) = ("QSONumber,Call,QSO Date Time  Band Mode,Type,Band/Mixed/Mode Award flags,Card or LoTW Confirm flag,QSL Card Sent or LoTW Upload Date")
        Me.Invoke(Sub() ProgressBarTextBox.Text = "Building index of calls from " & " " & DXQArray.Length & " " & " DXQ file QSOs")
        Me.Invoke(Sub() Me.Refresh())
        TmpDXQArray = TmpDXQIndex(DXQArray)   'now we have an index of DX4Win callsigns: first 12 chars call, remainder record pointer
        'copy in two parallel arrays
        Dim JustDXQcallArray(TmpDXQArray.Length)  'first 12 chars
        Dim JustDXQpointerArray(TmpDXQArray.Length)   'chars 13 onward: pointer into the DX4Win records
        Dim i As Integer
        For i = 0 To TmpDXQArray.Length - 1
            ' Both the index call and QSOCall are 12 characters with padding kept, so they compare
            ' with no trimming.
            JustDXQcallArray(i) = Mid(TmpDXQArray(i), 1, 12)
            JustDXQpointerArray(i) = Mid(TmpDXQArray(i), 13)
        Next
        'ok, now let's do some searching           
        For LoTWIndex = 0 To LoTWArray.Length - 1   'loop through every LoTW record
            Me.Invoke(Sub() ProgressBarTextBox.Text = "Processing " & LoTWIndex + 1 & " of " & LoTWArray.Length & " LoTW Award Credits") 'reassure them that you are alive
            Me.Invoke(Sub() Me.Refresh())
            'We will try to match on all elements of  Band/Frequency, Modes, Date and Call sign
            If Mid(LoTWArray(LoTWIndex), 42, 1) = "M" Then      'LoTW version gets messed up for CW-15
                QSOBand = "  " & Mid(LoTWArray(LoTWIndex), 41, 1)   'so if it is then readjust
            ElseIf Mid(LoTWArray(LoTWIndex), 43, 1) = "M" Then
                QSOBand = " " & Mid(LoTWArray(LoTWIndex), 41, 2)   'so if it is then readjust
            Else
                QSOBand = Mid(LoTWArray(LoTWIndex), 41, 3)
            End If
            QSOMode = UCase(Mid(LoTWArray(LoTWIndex), 51, 6))
            If QSOMode = "PHONE " Then
                QSOMode = "SSB   "  'PHONE is not exactly accurate
            End If
            QSONumber = Mid(LoTWArray(LoTWIndex), 1, 12)
            QSOCall = Mid(LoTWArray(LoTWIndex), 62, 12)
            ' Columns 78-81, 83-84 and 86-87 skip the separators, so "yyyy-mm-dd" becomes
            ' "yyyymmdd", the same as DXQ columns 1-8.
            QSODate = Mid(LoTWArray(LoTWIndex), 78, 4) & Mid(LoTWArray(LoTWIndex), 83, 2) & Mid(LoTWArray(LoTWIndex), 86, 2)
            If UCase(Mid(LoTWArray(LoTWIndex), 13, 4)) = "CARD" Then    'Card Uploads lack this data, fill in spaces
                QSOTime = "        "
            Else
                ' Columns 89-90, 92-93 and 95-96 give a 6-character hhmmss, the same as DXQ
                ' columns 9-14.
                QSOTime = Mid(LoTWArray(LoTWIndex), 89, 2) & Mid(LoTWArray(LoTWIndex), 92, 2) & Mid(LoTWArray(LoTWIndex), 95, 2)
            End If
            'Build search string  
            Dim StringToFind As String
            ' For LoTW records this is 8 + 6 + 12 + 3 + 6 = 35 characters, the same layout as the
            ' first 35 columns of a DXQ record: date, time, call, band, mode. The CARD branch
            ' below compares fields one at a time and does not use this string.
            StringToFind = QSODate & QSOTime & QSOCall & QSOBand & QSOMode
            'Use Binary Search to find the first matching call sign, then count to make sure a match to find them all later
            'set DXQStartIndex to Minus 1 if no call found
            DXQStartIndex = FindFirstInstance(QSOCall, JustDXQcallArray)
            DXQcallcount = CountNumberOf(DXQStartIndex, JustDXQcallArray)
            'reinitialize AwardAlreadyCredited for this pass
            AwardAlreadyCredited = False
            ' build a CSV record for the AUDIT file for this QSO
            AuditArray(LoTWIndex + 1) = (QSONumber & "," & QSOCall & "," & QSODate & " " & QSOTime _
                & " " & QSOBand & " " & QSOMode & "," _
                & Mid(LoTWArray(LoTWIndex), 13, 4))
            ' iterate through the DX4Win log to find records matching the date, band, type and mode of the LoTW record.
            If DXQStartIndex >= 0 Then  'only if there is a valid call to search for
                DXQIndex = DXQStartIndex    'start at the first instance of this call found by the index routine
                ' When the count is 0 the loop body never runs and the record falls through to
                ' NIL. All index entries for one call are assumed to sit next to each other from
                ' DXQStartIndex on.
                For DuplicateQSOs = 1 To DXQcallcount  'check for duplicate QSOs in DX4Win log (first record plus the count of dupe calls)
                    If DuplicateQSOs > 1 Then
                        DXQIndex = DXQStartIndex + (DuplicateQSOs - 1) 'on out from return from binary search
                    End If
                    ' Chars 13 onward of the index entry must parse as an integer; otherwise
                    ' Convert throws and the worker stops.
                    DXQStartPtr = Convert.ToInt32(JustDXQpointerArray(DXQIndex))
                    QSOFound = False
                    'LoTW Card or QSO match. No byte by byte match, Just Band and Mode fields. 
                    If UCase(Mid(LoTWArray(LoTWIndex), 13, 4)) = "LOTW" Then    'handle logic differently for QSLed QSOs and CARD Uploads
                        If Mid(DXQArray(DXQStartPtr), 1, 35) = StringToFind Then    'exact match on date, time, call, band and mode
                            QSOFound = True
                        ElseIf Mid(DXQArray(DXQStartPtr), 1, 29) = Mid(StringToFind, 1, 29) And QSOMode = "DATA  " And _
                                (Mid(DXQArray(DXQStartPtr), 30, 6) = "PSK31 " Or Mid(DXQArray(DXQStartPtr), 30, 6) = "RTTY  ") Then
                            QSOFound = True ' case of DXKeeper MODE DATA, with Submode reported as PSK31 or RTTY, while LoTW reports MODE of PSK31 or RPTTY
                        End If
                    ElseIf UCase(Mid(LoTWArray(LoTWIndex), 13, 4)) = "CARD" Then  'Card Uploads lack Times, so don't include them in search
                        ' Card records carry no time, so columns 9-14 are skipped.
                        If QSODate = Mid(DXQArray(DXQStartPtr), 1, 8) And QSOCall = Mid(DXQArray(DXQStartPtr), 15, 12) And _
                                QSOBand = Mid(DXQArray(DXQStartPtr), 27, 3) And _
                                (QSOMode = Mid(DXQArray(DXQStartPtr), 30, 6) Or _
                                QSOMode = "DATA  " And (Mid(DXQArray(DXQStartPtr), 30, 6) = "PSK31 " Or Mid(DXQArray(DXQStartPtr), 30, 6) = "RTTY  ")) Then
                            QSOFound = True
                        End If
                    End If
                    If QSOFound Then
                        If AwardAlreadyCredited = True Then     'dupe QSO, do track it!
                            'write a comment in the AUDIT record to track what was done
                            AuditArray(LoTWIndex + 1) = (QSONumber & "," & QSOCall & "," & QSODate & " " & QSOTime _
                                & " " & QSOBand & " " & QSOMode & "," _
                                & Mid(LoTWArray(LoTWIndex), 13, 4) & ",Duplicate QSO in DXQ file,This duplicate record not updated")
                            ' Only the first matching DXQ record is updated; the duplicate is just
                            ' noted in the audit.
                            Exit For   'we only update one record per QSO, so we can skip any others
                        Else
                            'Award not already credited. Credit it if relevant. Credit it only once
                            AwardAlreadyCredited = True
                            ' Handle card uploads differently than LoTW uploads.
                            If UCase(Mid(LoTWArray(LoTWIndex), 13, 4)) = "CARD" Then     'Do We need to credit a Card record?
                                ' A card credit never touches "NNN" or any field with no S; it
                                ' only turns S positions into C.
                                If Mid(DXQArray(DXQStartPtr), InsertColumn, 3) = "CCC" Then
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn _
                                    & ") already CCC - no change")
                                ElseIf InStr(Mid(DXQArray(DXQStartPtr), InsertColumn, 3), "S") = 0 Then
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn _
                                        & ") is " & Mid(DXQArray(DXQStartPtr), InsertColumn, 3) & " - no change")
                                Else  '- change this box from having an S in it to being in Confirm
                                    Dim AwardOldvalue As String
                                    Dim AwardIndex As Integer
                                    AwardOldvalue = Mid(DXQArray(DXQStartPtr), InsertColumn, 3)
                                    For AwardIndex = 0 To 2
                                        If Mid(DXQArray(DXQStartPtr), InsertColumn + AwardIndex, 1) = "S" Then
                                            ' Replaces one character in place, keeping the record
                                            ' length, e.g. "NSS" becomes "NCC".
                                            DXQArray(DXQStartPtr) = Mid(DXQArray(DXQStartPtr), 1, InsertColumn + AwardIndex - 1) & "C" & Mid(DXQArray(DXQStartPtr), InsertColumn + AwardIndex + 1)
                                        End If
                                    Next
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn _
                                        & ") was " & AwardOldvalue & " - set to " & Mid(DXQArray(DXQStartPtr), InsertColumn, 3))
                                End If
                                ' For cards, Cnfm (63) and Date (54-61) are only reported here and
                                ' never written.
                                AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Cnfm (63) is " & Mid(DXQArray(DXQStartPtr), 63, 1))
                                If Mid(DXQArray(DXQStartPtr), 54, 8) = "        " Then  'if Date has been Blanked  
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Date (54) is empty")
                                Else
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Date (54) is " & Mid(DXQArray(DXQStartPtr), 54, 8))
                                End If
                            End If
                            If UCase(Mid(LoTWArray(LoTWIndex), 13, 4)) = "LOTW" Then ' Do we need to credit a LoTW record?
                                If Mid(DXQArray(DXQStartPtr), InsertColumn, 3) = "CCC" Then
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn & ") already CCC - no change")
                                ElseIf Mid(DXQArray(DXQStartPtr), InsertColumn, 3) = "NNN" Then
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn _
                                        & ") was " & Mid(DXQArray(DXQStartPtr), InsertColumn, 3) & " - set to CCC")
                                    ' Unlike the card branch, a LoTW credit sets a fully "NNN"
                                    ' field to "CCC".
                                    DXQArray(DXQStartPtr) = Mid(DXQArray(DXQStartPtr), 1, InsertColumn - 1) & "CCC" & Mid(DXQArray(DXQStartPtr), InsertColumn + 3)
                                ElseIf InStr(Mid(DXQArray(DXQStartPtr), InsertColumn, 3), "S") = 0 Then
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn & ") is " & Mid(DXQArray(DXQStartPtr), InsertColumn, 3) & " - no change")
                                Else  '- change this box from having an S in it to being in Confirm
                                    Dim AwardOldvalue As String
                                    Dim AwardIndex As Integer
                                    AwardOldvalue = Mid(DXQArray(DXQStartPtr), InsertColumn, 3)
                                    For AwardIndex = 0 To 2
                                        If Mid(DXQArray(DXQStartPtr), InsertColumn + AwardIndex, 1) = "S" Then
                                            DXQArray(DXQStartPtr) = Mid(DXQArray(DXQStartPtr), 1, InsertColumn + AwardIndex - 1) & "C" & Mid(DXQArray(DXQStartPtr), InsertColumn + AwardIndex + 1)
                                        End If
                                    Next
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Award (" & InsertColumn _
                                        & ") was " & AwardOldvalue & " - set to " & Mid(DXQArray(DXQStartPtr), InsertColumn, 3))
                                End If
                                'LoTW QSLed always Updates Confirm and Update Date 
                                If Mid(DXQArray(DXQStartPtr), 119, 1) = "Y" Then 'Update Confirm if it is not YES yet.
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Cnfm (119) already Y - no change")
                                Else
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Cnfm (119) was " & Mid(DXQArray(DXQStartPtr), 119, 1) & " - set to Y")
                                    ' Keeps columns 1-118, writes Y at 119 and resumes at 120, so
                                    ' the record length does not change.
                                    DXQArray(DXQStartPtr) = Mid(DXQArray(DXQStartPtr), 1, 118) & "Y" & Mid(DXQArray(DXQStartPtr), 120)
                                End If
                                If Mid(DXQArray(DXQStartPtr), 120, 8) = "        " Then 'Update Date if it is Blank
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Date (120) was empty - set to today's date")
                                    ' Replaces exactly columns 120-127 with the 8-character Today,
                                    ' and an existing date is never overwritten.
                                    DXQArray(DXQStartPtr) = (Mid(DXQArray(DXQStartPtr), 1, 119)) & Today & (Mid(DXQArray(DXQStartPtr), 128))
                                Else 'write unchanged Date to the AUDIT file
                                    AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "Date (120) is " & Mid(DXQArray(DXQStartPtr), 120, 8) & " - no change")
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' Still False here means no DXQ record matched, whether the call was missing or no
            ' record had the right date, band or mode.
            If AwardAlreadyCredited = False Then
                'build a NIL file of records not found in the DX4Win log
                NILCount = NILCount + 1
                NILArray(NILCount) = QSONumber & "," & QSODate & ",'" & QSOTime & "'," & QSOCall & "," & QSOBand & "," & QSOMode
                AuditArray(LoTWIndex + 1) = (AuditArray(LoTWIndex + 1) & "," & "NIL - Not In DX4Win Log" & "," & "No exact match for this LoTW record")
            End If
            Me.Invoke(Sub() NILerrorTextBox.Text = CStr(NILCount))
        Next
        'Save the NIL file to disk
        Using writer As StreamWriter = New StreamWriter(LoTWfilenameTextBox.Text & ".NIL")
            Dim counter As Integer
            For counter = 0 To NILCount
                ' With NILCount = 0 the loop runs once and writes only this message, with no
                ' header; otherwise it writes the header plus NILCount rows.
                If NILCount > 0 Then
                    writer.WriteLine(NILArray(counter))
                Else
                    writer.WriteLine("Zero NIL records. All QSOs in LoTW Credit file matched at least one QSO in your log.")
                End If
            Next
        End Using
        'Save the AUDIT log to disk
        Using writer As StreamWriter = New StreamWriter(LoTWfilenameTextBox.Text & "_AUDIT.CSV")
            ' The header plus one line per LoTW record, in LoTW order.
            For i = 0 To (AuditArray.Length - 1)
                writer.WriteLine(AuditArray(i))
            Next
        End Using
        'Save the complete QSO log file back to disk
        Using writer As StreamWriter = New StreamWriter(DXQfilenameTextBox.Text)
            For i = 0 To DXQArray.Length - 1
                writer.WriteLine(DXQArray(i))
            Next
        End Using
    End Sub
    Private Sub SearchBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchBackgroundWorker.RunWorkerCompleted
        ' Done takes the place of the hidden update button; Cancel is hidden because the run has
        ' finished. A search that threw says so in the progress box.
        If e.Error IsNot Nothing Then ProgressBarTextBox.Text = "Update failed: " & e.Error.Message
        DoneButton.Visible = True
        CancelButton1.Visible = False
    End Sub
    Private Sub WebHelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebHelpButton.Click
        Dim target As String = "http://www.belvovo.example/tiki-index.php?page=LoTW+Credits+-to-+DX4Win+Awards+Utility"
        Process.Start(target)
    End Sub
    Private Sub AwardLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AwardLabel.Click

    End Sub

End Class

''' <summary>
''' Windows form that drives the AxSigID1 fingerprint control through buttons, dialogs and message
''' boxes, turning the control's integer result codes into messages and enabled or disabled
''' controls. Opening the sensor enables the template-file, fingerprint-string, image and
''' database-init controls, and closing it disables them again. Initializing a database enables the
''' per-user commands and fills cboUsers by splitting the comma-separated list from dbListAllUsers,
''' and that list is rebuilt after enrolling or deleting. The field strFinTemp carries a captured
''' fingerprint string from the capture button to the validate button, so capture must run before
''' validation does anything.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Opens the sensor with SensorState(1). Result 0 enables the dependent controls, while 1 and 2
    ''' only show a message, so the controls stay disabled. Any other code shows nothing.
    ''' </summary>
    Private Sub cmdOpenSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenSensor.Click
        Dim result As Integer
        result = AxSigID1.SensorState(1)

        If result = 0 Then
            MsgBox("Initialization successful.", vbOKOnly, "")
            cmdExpTempFile.Enabled = True
            cmdValTempFile.Enabled = True
            cmdGetFinString.Enabled = True
            cmdValidateFinString.Enabled = True
            cmdCloseSensor.Enabled = True
            cboResDelay.Enabled = True
            Command1.Enabled = True
            cboType.Enabled = True     'Image type
            cboSize.Enabled = True     'Image resolution
            cmdSaveImage.Enabled = True    'Save Image
        ElseIf result = 1 Then
            MsgBox("Error initializing fingerprint device.", vbCritical, "")
        ElseIf result = 2 Then
            MsgBox("Error initializing fingerprint device." & vbCrLf & vbCrLf & "Check to see if device is plugged in.", vbExclamation, "Error Initializing Sensor")
        End If

        ' The delay is applied after the result check whether or not opening succeeded, so a
        ' choice made before opening takes effect. Index 0 to 4 map to 1, 500, 1000, 1500 and 2000
        ' milliseconds, so index 2 sets 1000. With no selection (index -1) the delay is left
        ' unchanged.
        If cboResDelay.SelectedIndex = 0 Then
            AxSigID1.SetResultDelay(1)
        ElseIf cboResDelay.SelectedIndex = 1 Then
            AxSigID1.SetResultDelay(500)
        ElseIf cboResDelay.SelectedIndex = 2 Then
            AxSigID1.SetResultDelay(1000)
        ElseIf cboResDelay.SelectedIndex = 3 Then
            AxSigID1.SetResultDelay(1500)
        ElseIf cboResDelay.SelectedIndex = 4 Then
            AxSigID1.SetResultDelay(2000)
        End If
    End Sub
    ''' <summary>
    ''' Closes the sensor with SensorState(0). Only result 0 disables the controls, so after a
    ''' code-2 failure they stay enabled. Result 1 falls into the Else branch.
    ''' </summary>
    Private Sub cmdCloseSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseSensor.Click
        Dim result As Integer
        result = AxSigID1.SensorState(0)
        If result = 0 Then
            cmdExpTempFile.Enabled = False
            cmdValTempFile.Enabled = False
            cmdGetFinString.Enabled = False
            cmdValidateFinString.Enabled = False
            cboResDelay.Enabled = False
            Command1.Enabled = False      'init db
            Command2.Enabled = False      'New Template 
            Command5.Enabled = False      'Validate Template
            Command6.Enabled = False      'Close Sensor
            Command7.Enabled = False      'Delete Template
            Command8.Enabled = False      'Delete All Templates
            Command9.Enabled = False      'Identify Template
            cboUsers.Enabled = False
            cboType.Enabled = False      'Image type
            cboSize.Enabled = False     'Image resolution
            cmdSaveImage.Enabled = False    'Save Image
        ElseIf result = 2 Then
            MsgBox("Error closing fingerprint device.", vbExclamation, "")
        Else
            MsgBox("Unhandled error occurred!", vbCritical, "")
        End If
        ' The user list is emptied on every path, including failed closes.
        cboUsers.Items.Clear()
        cboUsers.Text = ""
    End Sub
    ''' <summary>
    ''' Reads the delay back from the control; the value is shown as milliseconds, matching the
    ''' values set from cboResDelay.
    ''' </summary>
    Private Sub cmdCurDelay_Click() Handles cmdCurDelay.Click
        MsgBox(AxSigID1.GetResultDelay() & " milliseconds", vbOKOnly, "Current Delay")
    End Sub
    ''' <summary>
    ''' Exports the current template to a .tft file chosen by the user; the control's return code
    ''' selects the message.
    ''' </summary>
    Private Sub cmdExpTempFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpTempFile.Click
        Dim SaveTFT As New SaveFileDialog()
        ' Any runtime error jumps to ExpTempErr, which shows the error.
        On Error GoTo ExpTempErr

        SaveTFT.Filter = ("TFT (Topaz Fingerprint Template) Files (*.tft)|*.tft")
        SaveTFT.FilterIndex = 1

        SaveTFT.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, so nothing is exported and no message
        ' appears.
        If (SaveTFT.FileName) <> "" Then

            Dim result As Integer
            result = AxSigID1.prExportTempFile(SaveTFT.FileName, 0)

            If result = 0 Then
                MsgBox("File saved successfully.", vbOKOnly, "")
            ElseIf result = 1 Then
                MsgBox("Error saving file.", vbExclamation, "")
            ElseIf result = 2 Then
                MsgBox("User has canceled operation.", vbExclamation, "")
            End If
        End If
        Exit Sub

ExpTempErr:
        MsgBox("Error saving file." & vbCrLf & vbCrLf & Err.Description, vbExclamation, "")
    End Sub
    ''' <summary>
    ''' Holds the string from the last capture; an empty value means there is no string, and
    ''' cmdValidateFinString then does nothing.
    ''' </summary>
    Private strFinTemp As String
    Private Sub cmdGetFinString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetFinString.Click
        ' If the control call raises an error, strFinTemp stays "" and the error is shown.
        On Error Resume Next
        strFinTemp = ""
        strFinTemp = AxSigID1.prGetFingerprintString
        ' Three outcomes are told apart: a raised error, a non-empty string (success, with no
        ' message), and an empty string, which is reported as a cancelled enrollment.
        If Err.Number <> 0 Then
            MsgBox(Err.Description & vbCrLf & vbCrLf & "String was not created.", vbCritical, "Error")
        ElseIf (strFinTemp <> "") Then

        Else
            MsgBox("User cancelled enrollment." & vbCrLf & vbCrLf & "String was not created.", vbExclamation, "Enrollment Cancelled")
        End If

    End Sub

    ''' <summary>
    ''' Compares a new scan against strFinTemp. Codes 0 to 3 mean match, no match, cancel and
    ''' invalid string; other codes show nothing.
    ''' </summary>
    Private Sub cmdValidateFinString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidateFinString.Click
        If (strFinTemp = "") Then

        Else
            Dim result As Integer
            result = AxSigID1.prValidateFingerprintString(strFinTemp)

            If result = 0 Then
                MsgBox("This is your fingerprint", vbInformation, "MATCH")
            ElseIf result = 1 Then
                MsgBox("This is not your fingerprint", vbCritical, "NO MATCH")
            ElseIf result = 2 Then
                MsgBox("User has canceled the verification process", vbExclamation, "Cancel")
            ElseIf result = 3 Then
                MsgBox("String is not a valid fingerprint template", vbExclamation, "Invalid String")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks a scan against a .tft file picked by the user. Unlike the string check, every code
    ''' other than 0, 1 or 2 is reported as an invalid template.
    ''' </summary>
    Private Sub cmdValTempFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValTempFile.Click
        Dim OpenTFT As New OpenFileDialog()

        OpenTFT.Filter = ("TFT (Topaz Fingerprint Template) Files (*.tft)|*.tft")
        OpenTFT.FilterIndex = 1

        OpenTFT.ShowDialog()

        If (OpenTFT.FileName) <> "" Then

            Dim result As Integer
            result = AxSigID1.prValidateTemplateFile(OpenTFT.FileName)

            If result = 0 Then
                MsgBox("MATCHED!!")
            ElseIf result = 1 Then
                MsgBox("No match!")
            ElseIf result = 2 Then
                MsgBox("User Canceled operation", vbExclamation, "Cancel")
            Else
                MsgBox("Template is not valid!", vbExclamation, "Invalid")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Uses the same index-to-milliseconds mapping as the open handler. On Error Resume Next
    ''' discards any error from the control, for example if it fails while the sensor is closed.
    ''' </summary>
    Private Sub cboResDelay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResDelay.SelectedIndexChanged
        On Error Resume Next
        If cboResDelay.SelectedIndex = 0 Then
            AxSigID1.SetResultDelay(1)
        ElseIf cboResDelay.SelectedIndex = 1 Then
            AxSigID1.SetResultDelay(500)
        ElseIf cboResDelay.SelectedIndex = 2 Then
            AxSigID1.SetResultDelay(1000)
        ElseIf cboResDelay.SelectedIndex = 3 Then
            AxSigID1.SetResultDelay(1500)
        ElseIf cboResDelay.SelectedIndex = 4 Then
            AxSigID1.SetResultDelay(2000)
        End If


    End Sub

    ''' <summary>
    ''' Initializes the user database from a .dat file. CheckFileExists is False, so a name that
    ''' does not exist yet can be typed in the dialog.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim OpenDat As New OpenFileDialog()

        OpenDat.Filter = ("DAT Files (*.dat)|*.dat")
        OpenDat.CheckFileExists = False
        OpenDat.FilterIndex = 1
        OpenDat.Title = "Open File"

        OpenDat.ShowDialog()

        If (OpenDat.FileName) <> "" Then
            Dim result As Integer
            ' Result 0 fills the user list and swaps which buttons are enabled. Result 1 changes
            ' nothing, and 2 reports a missing sensor.
            result = AxSigID1.dbInit(OpenDat.FileName)
            If result = 0 Then
                Dim i As Integer
                Dim Username As String
                Username = ""
                Dim Tempstr As String
                ' The list is split on commas (Chr(44)), one character at a time. For "ann,bob",
                ' "ann" is added at the comma and "bob" when i reaches the last index, 7. An empty
                ' string skips the loop and adds nothing. Items are appended without clearing
                ' first; the close handlers clear the list.
                Tempstr = AxSigID1.dbListAllUsers
                For i = 1 To Len(Tempstr)
                    If Mid(Tempstr, i, 1) = Chr(44) Then
                        cboUsers.Items.Add(Username)
                        Username = ""

                    Else
                        Username = Username & Mid(Tempstr, i, 1)
                    End If

                    If i = Len(Tempstr) Then
                        cboUsers.Items.Add(Username)
                    End If
                Next
                cboUsers.Enabled = True
                Command2.Enabled = True    'New Template 
                Command5.Enabled = True    'Validate Template
                Command6.Enabled = True    'Close Sensor
                Command7.Enabled = True    'Delete Template
                Command8.Enabled = True    'Delete All Templates
                Command9.Enabled = True    'Identify Template
                Command1.Enabled = False   'Init Dat

                ' SelectedIndex is set only when the list is non-empty, because setting index 0 on
                ' an empty combo box raises an exception.
                If AxSigID1.dbListAllUsers <> "" Then
                    cboUsers.SelectedIndex = 0
                End If
            ElseIf result = 1 Then
                'fall through and return
            ElseIf result = 2 Then
                MsgBox("Cannot locate fingerprint sensor.", vbExclamation, "Can't Locate Sensor")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enrolls a new user under the typed name. InputBox returns an empty string on Cancel, which
    ''' skips everything.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Dim Username As String
        Username = InputBox("Please enter the new user name", "New User")
        Dim result As Integer
        Dim i As Integer
        Dim ExtractName As String

        If Username <> "" Then
            result = AxSigID1.dbEnroll(Username)
            If result = 0 Then
            ElseIf result = 1 Then
                'fall thru
            ElseIf result = 2 Then
                MsgBox("User has canceled the operation", vbInformation, "Cancel")
            End If

            ' The list is rebuilt after every enroll attempt, whatever the result, using the same
            ' comma-splitting as Command1_Click.
            cboUsers.Items.Clear()
            ExtractName = ""
            Dim Tempstr As String
            Tempstr = AxSigID1.dbListAllUsers
            For i = 1 To Len(Tempstr)
                If Mid(Tempstr, i, 1) = Chr(44) Then
                    cboUsers.Items.Add(ExtractName)
                    ExtractName = ""

                Else
                    ExtractName = ExtractName & Mid(Tempstr, i, 1)
                End If

                If i = Len(Tempstr) Then
                    cboUsers.Items.Add(ExtractName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Verifies the scan against the name in the combo box text. This may be typed text, not only a
    ''' listed item.
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        Dim result As Integer
        result = AxSigID1.dbValidateID(cboUsers.Text)
        If result = 0 Then
            MsgBox("You are " & cboUsers.Text, vbInformation, "Identification Success")
        ElseIf result = 1 Then
            MsgBox("You are not " & cboUsers.Text, vbExclamation, "Indentification Failure")
        ElseIf result = 2 Then
            MsgBox("You have cancelled the Validate ID operation", vbOKOnly, "Cancel")
        Else
            MsgBox("Unhandled Exception Ocurred", vbExclamation, "Unhandled Exception")
        End If
    End Sub

    ''' <summary>
    ''' Calls SensorState(0) without checking its result, then returns the form to the state before
    ''' database init: Command1 is enabled again and the user list is cleared and disabled.
    ''' </summary>
    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        AxSigID1.SensorState(0)
        Command2.Enabled = False      'New Template 
        Command5.Enabled = False      'Validate Template
        Command6.Enabled = False      'Close Sensor
        Command7.Enabled = False      'Delete Template
        Command8.Enabled = False      'Delete All Templates
        Command9.Enabled = False      'Identify Template
        Command1.Enabled = True      'init db
        cboUsers.Items.Clear()
        cboUsers.Text = ""
        cboUsers.Enabled = False

    End Sub

    ''' <summary>
    ''' Deletes the user named in the combo box text. The control's return value is ignored, and the
    ''' list is always rebuilt from dbListAllUsers.
    ''' </summary>
    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        AxSigID1.dbDeleteUser(cboUsers.Text)
        cboUsers.Items.Clear()
        cboUsers.Text = ""

        'refreshes combo box
        Dim i As Integer
        Dim ExtractName As String
        ExtractName = ""
        Dim Tempstr As String
        Tempstr = AxSigID1.dbListAllUsers

        For i = 1 To Len(Tempstr)
            If Mid(Tempstr, i, 1) = Chr(44) Then
                cboUsers.Items.Add(ExtractName)
                ExtractName = ""

            Else
                ExtractName = ExtractName & Mid(Tempstr, i, 1)
            End If

            If i = Len(Tempstr) Then
                cboUsers.Items.Add(ExtractName)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only a Yes answer deletes; the combo box items are cleared, but its text is left as it was.
    ''' </summary>
    Private Sub Command8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command8.Click
        Dim Response As MsgBoxResult
        Response = MsgBox("Are you sure you want to delete all of the users in the database?", vbExclamation + vbYesNo, "Delet All Users?")
        If Response = vbYes Then
            AxSigID1.dbDeleteAllUsers()
            cboUsers.Items.Clear()
        Else
            MsgBox("Deletion aborted", vbOKOnly, "Aborted")
        End If
    End Sub

    ''' <summary>
    ''' Searches the whole database for the scanned finger. The matched name is fetched with
    ''' dbGetIdentifiedUser(True) only when the result is 0.
    ''' </summary>
    Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        Dim result As Integer
        result = AxSigID1.dbIdentify()
        If result = 0 Then
            MsgBox("You are " & AxSigID1.dbGetIdentifiedUser(True), vbInformation, "Found User")
        ElseIf result = 1 Then
            MsgBox("You cannot be found in this database", vbExclamation, "Not Found")
        ElseIf result = 2 Then
            MsgBox("You have cancelled the Identify operation", vbOKOnly, "Cancel")
        Else
            MsgBox("An unhandled exception ocurred", vbCritical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Saves a captured image. cboType index 0, 1 or 2 picks BMP, JPG or TIF for both the dialog
    ''' filter and the writer. The cboSize index goes to the matching resolution setter unchanged.
    ''' </summary>
    Private Sub cmdSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveImage.Click
        Dim SaveImg As New SaveFileDialog()
        Dim ext As String
        If cboType.SelectedIndex = 0 Then
            ext = "BMP"
            SaveImg.Filter = ("BMP Files (*.bmp)|*.bmp")
        ElseIf cboType.SelectedIndex = 1 Then
            ext = "JPG"
            SaveImg.Filter = ("JPG Files (*.jpg)|*.jpg")
        ElseIf cboType.SelectedIndex = 2 Then
            ext = "TIF"
            SaveImg.Filter = ("TIF Files (*.tif)|*.tif")
        End If

        SaveImg.FilterIndex = 1
        SaveImg.ShowDialog()

        ' If no type was selected, ext stays Nothing, no branch below writes, and result keeps its
        ' default 0, so nothing is shown.
        If (SaveImg.FileName) <> "" Then
            Dim result As Integer
            If ext = "BMP" Then
                AxSigID1.BmpResolution(cboSize.SelectedIndex)
                result = AxSigID1.WriteBmp(SaveImg.FileName)
            ElseIf ext = "JPG" Then
                AxSigID1.JpgResolution(cboSize.SelectedIndex)
                result = AxSigID1.WriteJpg(SaveImg.FileName)
            ElseIf ext = "TIF" Then
                AxSigID1.TifResolution(cboSize.SelectedIndex)
                result = AxSigID1.WriteTif(SaveImg.FileName)
            End If

            ' Success (0) shows no message.
            If result = 0 Then
            ElseIf result = 1 Then
                MsgBox("Error saving file.", vbExclamation, "")
            ElseIf result = 2 Then
                MsgBox("User has canceled operation.", vbExclamation, "Image Save Cancelled")
            ElseIf result = 3 Then
                ' For result 3, the sensor is closed, the message is shown, and then the sensor is
                ' reopened with SensorState(1); neither state call's result is checked.
                AxSigID1.SensorState(0)
                MsgBox("Be sure to press firmly on the fingerprint sensor.", vbExclamation, "No Fingerprint Captured")
                AxSigID1.SensorState(1)
            End If

        End If
    End Sub
End Class

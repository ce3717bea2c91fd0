''' <summary>
''' Each job of Form1, done as a user does it, with the stand-in sensor and control behind AxSigID1.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The sensor field is declared first, so it is created before the user. SIGID_FINGER therefore
    ''' already names this test's own temporary folder when the User shows Form1.
    ''' </summary>
    Private ReadOnly sensor As New Sensor()
    Private ReadOnly user As New User()

    ''' <summary>
    ''' The user and its form are disposed before the sensor, which deletes the folder and clears
    ''' SIGID_FINGER. Each test gets a fresh Sensor, so nothing carries over between tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        user.Dispose()
        sensor.Dispose()
    End Sub

    ''' <summary>
    ''' Opening the sensor answers its success message with OK. The path given to Command1 is not a
    ''' button caption, so User types it into the dialog's entry box and accepts it.
    ''' </summary>
    Private Sub OpenDataFile()
        user.Click("cmdOpenSensor", "OK")
        user.Click("Command1", sensor.InFolder("users.dat"))
    End Sub

    ''' <summary>
    ''' The finger is put before Command2 is clicked, so the capture that enrolment triggers reads
    ''' it. The name is typed as the only answer, and any later dialog is closed unanswered.
    ''' </summary>
    Private Sub Enrol(name As String, finger As Func(Of Integer, Integer, Boolean))
        sensor.Put(finger)
        user.Click("Command2", name)
    End Sub

    <Fact>
    Public Sub FormShowsWithSigIDAttachedToTheControl()
        Assert.True(user.Form.Visible)
        ' Checking GetOcx against _DSigID shows that the form hosts an attached control. The last
        ' test shows a call on a detached one failing.
        Assert.IsAssignableFrom(Of SIGIDLib._DSigID)(user.SigID.GetOcx())
        ' No data file has been opened yet, so the list of users is empty.
        Assert.Equal("", user.SigID.dbListAllUsers())
    End Sub

    <Fact>
    Public Sub OpenSensorEnablesTheSensorControls()
        user.Click("cmdOpenSensor", "OK")
        ' Click clears Messages before each press, so each assertion sees only the dialogs opened
        ' by that one click.
        Assert.Equal({"Initialization successful."}, user.Messages)
        Assert.True(user.Find(Of Button)("cmdExpTempFile").Enabled)
        Assert.True(user.Find(Of Button)("Command1").Enabled)
    End Sub

    <Fact>
    Public Sub OpenSensorWithNoSensorPluggedInEnablesNothing()
        Environment.SetEnvironmentVariable("SIGID_FINGER", Nothing)
        user.Click("cmdOpenSensor", "OK")
        Assert.Equal({"Error initializing fingerprint device." & vbCrLf & vbCrLf & "Check to see if device is plugged in."}, user.Messages)
        Assert.False(user.Find(Of Button)("cmdExpTempFile").Enabled)
    End Sub

    <Fact>
    Public Sub CloseSensorDisablesTheSensorControls()
        user.Click("cmdOpenSensor", "OK")
        user.Click("cmdCloseSensor")
        ' No answers are given here, so an empty Messages proves that closing an open sensor shows
        ' no dialog.
        Assert.Empty(user.Messages)
        Assert.False(user.Find(Of Button)("cmdExpTempFile").Enabled)
        Assert.False(user.Find(Of Button)("Command1").Enabled)
    End Sub

    <Fact>
    Public Sub CloseSensorThatIsNotOpenSaysSo()
        ' Click asserts that every answer was used, so this OK also proves that a dialog appeared.
        user.Click("cmdCloseSensor", "OK")
        Assert.Equal({"Error closing fingerprint device."}, user.Messages)
    End Sub

    <Fact>
    Public Sub ChosenResultDelayIsSentToTheSensor()
        user.Click("cmdOpenSensor", "OK")
        ' Right after opening, the control reports 1500; choosing the first entry of cboResDelay
        ' sends 1 at once, without any button.
        Assert.Equal(1500, user.SigID.GetResultDelay())
        user.Find(Of ComboBox)("cboResDelay").SelectedIndex = 0
        Assert.Equal(1, user.SigID.GetResultDelay())
    End Sub

    <Fact>
    Public Sub CurrentDelayShowsTheChosenDelay()
        user.Click("cmdOpenSensor", "OK")
        user.Find(Of ComboBox)("cboResDelay").SelectedItem = "1/2 second"
        user.Click("cmdCurDelay", "OK")
        Assert.Equal({"500 milliseconds"}, user.Messages)
    End Sub

    <Fact>
    Public Sub ExportFingerprintFileSavesIt()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        ' There are two answers: the path goes into the save dialog, and OK closes the
        ' confirmation.
        user.Click("cmdExpTempFile", sensor.InFolder("ann.tft"), "OK")
        Assert.Equal({"File saved successfully."}, user.Messages)
        Assert.True(File.Exists(sensor.InFolder("ann.tft")))
    End Sub

    <Fact>
    Public Sub FingerprintFileMatchesOnlyTheSameFinger()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        user.Click("cmdExpTempFile", sensor.InFolder("ann.tft"), "OK")
        user.Click("cmdValTempFile", sensor.InFolder("ann.tft"), "OK")
        Assert.Equal({"MATCHED!!"}, user.Messages)
        ' Level's stripes run across while Upright's run down. The template saved from Upright
        ' must therefore not match.
        sensor.Put(Level)
        user.Click("cmdValTempFile", sensor.InFolder("ann.tft"), "OK")
        Assert.Equal({"No match!"}, user.Messages)
    End Sub

    <Fact>
    Public Sub FingerprintStringMatchesOnlyTheSameFinger()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        ' Capturing the string shows no dialog; the form keeps the string for
        ' cmdValidateFinString.
        user.Click("cmdGetFinString")
        Assert.Empty(user.Messages)
        user.Click("cmdValidateFinString", "OK")
        Assert.Equal({"This is your fingerprint"}, user.Messages)
        sensor.Put(Level)
        user.Click("cmdValidateFinString", "OK")
        Assert.Equal({"This is not your fingerprint"}, user.Messages)
    End Sub

    <Fact>
    Public Sub InitDbCreatesANewDataFile()
        OpenDataFile()
        Assert.True(File.Exists(sensor.InFolder("users.dat")))
        ' A new file holds no users, so cboUsers is empty. Once the file is open, Command2 is
        ' enabled and Command1 is disabled.
        Assert.Empty(user.Users)
        Assert.True(user.Find(Of Button)("Command2").Enabled)
        Assert.False(user.Find(Of Button)("Command1").Enabled)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(3)>
    Public Sub InitDbListsTheUsersOfAnExistingFile(count As Integer)
        ' count picks 0, 1 or all 3 names. They are all enrolled with the same finger, since only
        ' the stored names are checked.
        Dim names = {"Ann", "Bob", "Cy"}.Take(count).ToArray()
        OpenDataFile()
        For Each name In names
            Enrol(name, Upright)
        Next
        ' A second User shows a new Form1 on the same users.dat, so its list can only come from
        ' the file.
        Using again As New User()
            again.Click("cmdOpenSensor", "OK")
            again.Click("Command1", sensor.InFolder("users.dat"))
            Assert.Equal(names, again.Users)
            ' Math.Min(count, 1) - 1 is -1 for an empty file, meaning nothing is selected, and 0
            ' otherwise. For example, a count of 3 gives 0, so the first user is selected.
            Assert.Equal(Math.Min(count, 1) - 1, again.Find(Of ComboBox)("cboUsers").SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub NewUserIsEnrolledOnce()
        OpenDataFile()
        Enrol("Ann", Upright)
        Assert.Equal({"Ann"}, user.Users)
        ' Enrolling a name that already exists, even with another finger, shows no message and
        ' adds no second entry.
        Enrol("Ann", Level)
        Assert.Empty(user.Messages)
        Assert.Equal({"Ann"}, user.Users)
    End Sub

    <Fact>
    Public Sub ValidateIdChecksTheFingerOfTheNamedUser()
        OpenDataFile()
        Enrol("Ann", Upright)
        ' Command5 checks the finger on the sensor against the name in cboUsers. Later, Zed was
        ' never enrolled and gets the form's generic error text.
        user.Find(Of ComboBox)("cboUsers").Text = "Ann"
        user.Click("Command5", "OK")
        Assert.Equal({"You are Ann"}, user.Messages)
        sensor.Put(Level)
        user.Click("Command5", "OK")
        Assert.Equal({"You are not Ann"}, user.Messages)
        user.Find(Of ComboBox)("cboUsers").Text = "Zed"
        user.Click("Command5", "OK")
        Assert.Equal({"Unhandled Exception Ocurred"}, user.Messages)
    End Sub

    <Fact>
    Public Sub IdentifyFindsTheUserOfTheFinger()
        OpenDataFile()
        Enrol("Ann", Upright)
        Enrol("Bob", Level)
        ' Level is still on the sensor from Bob's enrolment, so identification searches all users
        ' and finds Bob rather than Ann.
        user.Click("Command9", "OK")
        Assert.Equal({"You are Bob"}, user.Messages)
        ' Checkered differs from both enrolled fingers, so nobody is found.
        sensor.Put(Checkered)
        user.Click("Command9", "OK")
        Assert.Equal({"You cannot be found in this database"}, user.Messages)
    End Sub

    <Fact>
    Public Sub DeleteUserRemovesTheChosenOne()
        OpenDataFile()
        Enrol("Ann", Upright)
        Enrol("Bob", Level)
        user.Find(Of ComboBox)("cboUsers").SelectedItem = "Ann"
        user.Click("Command7")
        Assert.Equal({"Bob"}, user.Users)
        ' Both the combo box and the control's own count of users drop to one.
        Assert.Equal(1, user.SigID.dbGetNumberOfUsers())
    End Sub

    <Fact>
    Public Sub DeleteAllUsersOnlyWhenTheAnswerIsYes()
        OpenDataFile()
        Enrol("Ann", Upright)
        ' "No" answers the confirmation and "OK" closes the abort message, and both texts are
        ' recorded in order.
        user.Click("Command8", "No", "OK")
        Assert.Equal({"Are you sure you want to delete all of the users in the database?", "Deletion aborted"}, user.Messages)
        Assert.Equal({"Ann"}, user.Users)
        user.Click("Command8", "Yes")
        Assert.Empty(user.Users)
        Assert.Equal(0, user.SigID.dbGetNumberOfUsers())
    End Sub

    <Fact>
    Public Sub DataFileCloseSensorResetsTheGroup()
        OpenDataFile()
        Enrol("Ann", Upright)
        ' After Command6 the list is empty and Command1 can choose a file again. A capture then
        ' reports cancellation, the same as a capture with no finger in
        ' CancelledCaptureIsReported.
        user.Click("Command6")
        Assert.Empty(user.Users)
        Assert.True(user.Find(Of Button)("Command1").Enabled)
        Assert.False(user.Find(Of Button)("Command2").Enabled)
        user.Click("cmdGetFinString", "OK")
        Assert.Equal({"User cancelled enrollment." & vbCrLf & vbCrLf & "String was not created."}, user.Messages)
    End Sub

    <Theory>
    <InlineData(0, "bmp", 96)>
    <InlineData(1, "jpg", 144)>
    <InlineData(2, "tif", 192)>
    Public Sub SaveImageWritesTheChosenTypeAndSize(choice As Integer, extension As String, width As Integer)
        ' choice indexes cboType and cboSize alike. For example, choice 1 expects a JPEG 144
        ' pixels wide, and the format is looked up by the same index in the array below.
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        user.Find(Of ComboBox)("cboType").SelectedIndex = choice
        user.Find(Of ComboBox)("cboSize").SelectedIndex = choice
        user.Click("cmdSaveImage", sensor.InFolder("finger." & extension))
        Assert.Empty(user.Messages)
        ' The Bitmap is disposed inside the Using, so its hold on the file ends before
        ' Sensor.Dispose deletes the folder.
        Using image = New Bitmap(sensor.InFolder("finger." & extension))
            Assert.Equal(width, image.Width)
            Assert.Equal({Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Tiff}(choice).Guid, image.RawFormat.Guid)
        End Using
    End Sub

    ' The rules and error paths that the jobs rest on.

    <Fact>
    Public Sub CancelledCaptureIsReported()
        ' Put is never called, so finger.png does not exist and every capture in this test is
        ' cancelled.
        user.Click("cmdOpenSensor", "OK")
        user.Click("cmdGetFinString", "OK")
        Assert.Equal({"User cancelled enrollment." & vbCrLf & vbCrLf & "String was not created."}, user.Messages)
        user.Click("Command1", sensor.InFolder("users.dat"))
        user.Click("Command2", "Ann", "OK")
        Assert.Equal({"User has canceled the operation"}, user.Messages)
        Assert.Empty(user.Users)
    End Sub

    <Fact>
    Public Sub FileThatHoldsNoTemplateIsNotValid()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        ' The file exists but holds plain text, so the control can read no template from it.
        File.WriteAllText(sensor.InFolder("notes.tft"), "no fingerprint here")
        user.Click("cmdValTempFile", sensor.InFolder("notes.tft"), "OK")
        Assert.Equal({"Template is not valid!"}, user.Messages)
    End Sub

    <Fact>
    Public Sub SaveImageWithNoFingerprintAsksAgainWithTheSensorReopened()
        ' Flat is never dark and draws a blank image. The second save below needs no cmdOpenSensor
        ' click and no answers, so the form itself leaves the sensor usable after the failed save.
        sensor.Put(Flat)
        user.Click("cmdOpenSensor", "OK")
        user.Click("cmdSaveImage", sensor.InFolder("flat.bmp"), "OK")
        Assert.Equal({"Be sure to press firmly on the fingerprint sensor."}, user.Messages)
        Assert.False(File.Exists(sensor.InFolder("flat.bmp")))
        sensor.Put(Upright)
        user.Click("cmdSaveImage", sensor.InFolder("finger.bmp"))
        Assert.Empty(user.Messages)
        Assert.True(File.Exists(sensor.InFolder("finger.bmp")))
    End Sub

    <Fact>
    Public Sub SaveImageThatCannotBeWrittenIsReported()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        ' The folder named missing is never created, so writing the image fails.
        user.Click("cmdSaveImage", sensor.InFolder("missing/finger.bmp"), "OK")
        Assert.Equal({"Error saving file."}, user.Messages)
    End Sub

    <Fact>
    Public Sub ValidateWithNoStringCapturedDoesNothing()
        sensor.Put(Upright)
        user.Click("cmdOpenSensor", "OK")
        ' With no string captured by cmdGetFinString, validation shows nothing at all.
        user.Click("cmdValidateFinString")
        Assert.Empty(user.Messages)
    End Sub

    <Fact>
    Public Sub SigIDCallBeforeTheControlIsAttachedFails()
        ' This AxSigID is never placed on a shown form, so its methods cannot reach the control.
        ' The exception is matched by its type name.
        Using detached As New AxSIGIDLib.AxSigID()
            Dim failure = Assert.ThrowsAny(Of Exception)(Function() detached.SensorState(1))
            Assert.Equal("InvalidActiveXStateException", failure.GetType().Name)
        End Using
    End Sub
End Class

''' <summary>
''' Download, upload and delete against the web service stand-in (stubs/VisRateService).
''' </summary>
Public Class WebServiceTests
    Implements IClassFixture(Of WebServiceTests.ServiceStandIn)

    ''' <summary>
    ''' The stand-in on a free loopback port (it picks one for port 0) with its own copy of the data
    ''' file, for the tests of this class; the test configuration's client endpoint is pointed at it.
    ''' </summary>
    Public Class ServiceStandIn
        Implements IDisposable
        Private ReadOnly server As Process

        Public Sub New()
            Dim folder As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/VisRateService"))
            Dim data As String = IO.Path.GetTempFileName()
            IO.File.Copy(IO.Path.Combine(folder, "VisRateData.xml"), data, True)
            Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" 0 ""{1}""", IO.Path.Combine(folder, "bin/Debug/net48/VisRateService.exe"), data))
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            server = Process.Start(info)
            Dim address As String = Text.RegularExpressions.Regex.Match(server.StandardOutput.ReadLine(), "http://\S+").Value

            ' Mono reads the configuration file once, at its first use, and lets the loaded
            ' client section be changed.
            Dim clients As ServiceModel.Configuration.ClientSection = DirectCast(Configuration.ConfigurationManager.GetSection("system.serviceModel/client"), ServiceModel.Configuration.ClientSection)
            clients.Endpoints(0).Address = New Uri(address)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            server.Kill()
        End Sub
    End Class

    Public Sub New()
        TestDatabase.Create()
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs a call to the service on a worker thread, as the forms do (BeginInvoke): on the form
    ''' thread Mono's client waits for the reply on the thread it blocks.
    ''' </summary>
    Private Shared Sub OnWorker(ByVal work As Threading.ThreadStart)
        Dim worker As New Threading.Thread(work)
        worker.Start()
        ' Pumped, so that a message box the call shows can be answered.
        WaitFor(Function() worker.Join(0))
    End Sub

    ''' <summary>
    ''' Points the client endpoint at a loopback port that nothing listens on, as if the service
    ''' could not be reached, until the returned action puts it back.
    ''' </summary>
    Private Shared Function Unreachable() As Action
        Dim endpoint As ServiceModel.Configuration.ChannelEndpointElement = DirectCast(Configuration.ConfigurationManager.GetSection("system.serviceModel/client"), ServiceModel.Configuration.ClientSection).Endpoints(0)
        Dim address As Uri = endpoint.Address
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        endpoint.Address = New Uri(String.Format("http://127.0.0.1:{0}/VisRateService", DirectCast(listener.LocalEndpoint, System.Net.IPEndPoint).Port))
        listener.Stop()
        Return Sub() endpoint.Address = address
    End Function

    ''' <summary>
    ''' Answers the next message box, from whichever thread shows it, with OK and keeps its text
    ''' (Mono's message box draws its text from a field of its own).
    ''' </summary>
    Private Shared Function AnswerMessage() As Func(Of String)
        Dim text As String = Nothing
        Answer(Function(f) f.Modal, Sub(box)
                                        text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                        box.DialogResult = DialogResult.OK
                                    End Sub)
        Return Function() text
    End Function

    Private Shared Function Count(ByVal sql As String, ByVal ParamArray values() As Object) As Long
        Return CLng(TestDatabase.Scalar(sql, values))
    End Function

    Private Shared Sub AddRating(ByVal id As Integer, ByVal road As Integer, ByVal bmp As Double, ByVal emp As Double)
        TestDatabase.Execute("insert into surfacecondition (RatingID, RoadNumber, RoadName, DateRated, BMP, EMP, Lane, Rater, PSC) values (?, ?, 'Road', ?, ?, ?, 'NB - Northbound', 'AB', 80)", id, road, New Date(2024, 6, 3), bmp, emp)
    End Sub

    <Fact>
    Public Sub ValidationAcceptsAHeldCountyAndRefusesAnother()
        Dim held, other As Boolean
        OnWorker(Sub() held = DownloadData.ValidateUser(1034, "rater", "secret"))
        OnWorker(Sub() other = DownloadData.ValidateUser(1001, "rater", "secret"))
        Assert.True(held)
        Assert.False(other)
    End Sub

    <Fact>
    Public Sub DownloadFillsTheLocalTablesWithAllRoadsOrADistrictsRoads()
        Dim downloaded As Boolean
        OnWorker(Sub() downloaded = DownloadData.DownloadRoadLog(1034, "rater", "secret", "", "", ""))
        Assert.True(downloaded)
        Assert.Equal(5L, Count("select count(*) from roads"))

        ' Unreachable, the download says so, returns False and leaves the tables as they were.
        Dim restore As Action = Unreachable()
        Dim message As Func(Of String) = AnswerMessage()
        OnWorker(Sub() downloaded = DownloadData.DownloadRoadLog(1034, "rater", "secret", "", "", ""))
        restore()
        Assert.False(downloaded)
        Assert.Equal("Error Communicating with Server", message())
        Assert.Equal(5L, Count("select count(*) from roads"))
        Assert.Equal(5L, Count("select count(*) from lastpsc"))
        Assert.Equal(9L, Count("select count(*) from referencepoints"))

        ' District 2 checked in frmDownload's filter list.
        Dim download As New frmDownload(New clsApplicationProperties())
        download.Show()
        Find(Of ComboBox)(download, "cboCounty").SelectedIndex = 33
        Find(Of TextBox)(download, "txtUserName").Text = "rater"
        Find(Of TextBox)(download, "txtPassword").Text = "secret"
        Find(Of Button)(download, "btnStart").PerformClick()
        WaitFor(Function() Find(Of Panel)(download, "pnlFilter").Visible)
        Dim districts As CheckedListBox = Find(Of CheckedListBox)(download, "lstMaintDist")
        Assert.Equal("All", districts.GetItemText(districts.Items(0)))
        districts.SetItemChecked(2, True)

        ' A download that cannot reach the service shows the filters again, not the finished panel.
        restore = Unreachable()
        message = AnswerMessage()
        Find(Of Button)(download, "btnContinue").PerformClick()
        WaitFor(Function() Not Find(Of Panel)(download, "pnlProgress").Visible)
        restore()
        Assert.Equal("Error Communicating with Server", message())
        Assert.False(Find(Of Panel)(download, "pnlFinished").Visible)
        Assert.True(Find(Of Panel)(download, "pnlFilter").Visible)
        Assert.Equal(5L, Count("select count(*) from roads"))

        Find(Of Button)(download, "btnContinue").PerformClick()
        WaitFor(Function() Find(Of Panel)(download, "pnlFinished").Visible)
        download.Close()
        Assert.Equal("102,103", CStr(TestDatabase.Scalar("select group_concat(RoadNumber) from (select RoadNumber from roads order by RoadNumber)")))
        Assert.Equal(5L, Count("select count(*) from lastpsc"))
    End Sub

    <Fact>
    Public Sub UploadMarksTheRefusedRatingFailedAndSendsItAgainOnceMended()
        AddRating(1, 201, 1.0, 1.5)
        AddRating(2, 201, 9.5, 10.0)
        Dim upload As New frmUpload(New clsApplicationProperties())
        upload.Show()
        Find(Of ComboBox)(upload, "cboCounty").SelectedIndex = 18
        Find(Of TextBox)(upload, "txtUserName").Text = "rater"
        Find(Of TextBox)(upload, "txtPassword").Text = "secret"

        ' Unreachable, the upload says so and shows no results; its first page stays for another start.
        Dim restore As Action = Unreachable()
        Dim message As Func(Of String) = AnswerMessage()
        Find(Of Button)(upload, "btnStart").PerformClick()
        WaitFor(Function() Not Find(Of Panel)(upload, "pnlProgress").Visible)
        restore()
        Assert.Equal("Error Communicating with Server", message())
        Assert.False(Find(Of Panel)(upload, "pnlResults").Visible)

        Find(Of Button)(upload, "btnStart").PerformClick()
        WaitFor(Function() Find(Of Panel)(upload, "pnlResults").Visible)
        Assert.Equal(1L, Count("select count(*) from surfacecondition where synchFinished and synchError is null and RatingID = 1"))
        Assert.Equal("Mileposts 9.5 to 10 are not inside road 201 (0.000 to 9.600).", TestDatabase.Scalar("select synchError from surfacecondition where not synchFinished and RatingID = 2"))
        Assert.Equal("edit", Find(Of DataGridView)(upload, "dgErrors").Rows(0).Cells(0).FormattedValue)

        ' Mended through frmEditSingle, as the edit link opens it, then Try Again.
        Dim edit As New frmEditSingle(New clsApplicationProperties(), 2)
        edit.Show()
        Find(Of DataGridView)(edit, "dgRating").Rows(0).Cells("EMP").Value = 9.6
        Find(Of Button)(edit, "btnSave").PerformClick()
        edit.Close()
        Find(Of Button)(upload, "btnTryAgain").PerformClick()
        WaitFor(Function() Find(Of Button)(upload, "btnResultsNext").Enabled)
        upload.Close()
        Assert.Equal(2L, Count("select count(*) from surfacecondition where synchFinished and synchError is null"))

        ' A rating with a one-letter lane is sent with its lane as it stands and refused alone.
        AddRating(3, 201, 2.0, 2.5)
        AddRating(4, 201, 2.5, 3.0)
        TestDatabase.Execute("update surfacecondition set Lane = 'N' where RatingID = 4")
        Dim uploaded As Boolean
        OnWorker(Sub() uploaded = UploadData.UploadSurfaceConditions(1019, "rater", "secret"))
        Assert.True(uploaded)
        Assert.Equal(1L, Count("select count(*) from surfacecondition where synchFinished and RatingID = 3"))
        Assert.Equal("Unknown lane type 'N'.", TestDatabase.Scalar("select synchError from surfacecondition where not synchFinished and RatingID = 4"))

        ' The server keeps the accepted ratings as the road's last PSCs.
        OnWorker(Sub() DownloadData.DownloadRoadLog(1019, "rater", "secret", "", "", ""))
        Assert.Equal(1L, Count("select count(*) from lastpsc where RoadNumber = 201 and FromMilepost = 9.5 and ToMilepost = 9.6 and Lane = 'NB' and PSC = 80"))
    End Sub

    <Fact>
    Public Sub DeleteOfOneRoadWarnsOfTheUnfinishedUploadAndClearsItsKey()
        AddRating(1, 101, 1.0, 1.5)
        AddRating(2, 101, 1.5, 2.0)
        AddRating(3, 102, 0.0, 0.5)
        TestDatabase.Execute("update properties set UploadKey = '060324 10:00:00'")
        Dim delete As New frmDelete(New clsApplicationProperties())
        delete.Show()
        Find(Of RadioButton)(delete, "radRoad").Checked = True
        Find(Of ComboBox)(delete, "cboRoadNumber").SelectedItem = "00101"
        Dim warning As String = Nothing
        Answer(Function(f) f.Modal, Sub(box)
                                        warning = box.Text
                                        box.DialogResult = DialogResult.Yes
                                    End Sub)
        Find(Of Button)(delete, "btnOk").PerformClick()
        Assert.Equal("Upload Not Finished", warning)
        Assert.Equal(DialogResult.OK, delete.DialogResult)
        Assert.Equal("3", CStr(TestDatabase.Scalar("select group_concat(RatingID) from surfacecondition")))
        Assert.Null(UploadData.GetUploadKey())
    End Sub

End Class

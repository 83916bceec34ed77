' A stand-in for the VisRate web service (IVisRateService), because the real service cannot be had
' here. It keeps its admin units (counties), roads, reference points, lane types and last PSCs in
' one XML data file, answers from it, and writes accepted uploads back to it as last PSCs.
' ValidateUser is no sign-in service: it accepts any non-empty user name and password for an
' admin unit in the file and never decrypts them.
Imports System.ServiceModel

Public Class VisRateService
    Implements IVisRateService

    Private Shared ReadOnly _lock As New Object
    Private Shared _dataFile As String
    Private Shared _data As DataSet

    ''' <summary>
    ''' Builds the typed tables and reads the data file into them.
    ''' </summary>
    Public Shared Sub Load(ByVal dataFile As String)
        Dim ds As New DataSet("VisRateService")
        With ds.Tables.Add("County").Columns
            .Add("AdminUnitID", GetType(Integer))
            .Add("Name", GetType(String))
        End With
        With ds.Tables.Add("Road").Columns
            .Add("AdminUnitID", GetType(Integer))
            .Add("RoadNumber", GetType(Integer))
            .Add("RoadName", GetType(String))
            .Add("BMP", GetType(Double))
            .Add("EMP", GetType(Double))
            .Add("PavementRatingGroup", GetType(String))
            .Add("MaintenanceDistrict", GetType(String))
            .Add("FunctionClassTypeID", GetType(Integer))
            .Add("FFC", GetType(String))
        End With
        With ds.Tables.Add("ReferencePoint").Columns
            .Add("AdminUnitID", GetType(Integer))
            .Add("ReferencePointNodeID", GetType(Integer))
            .Add("RoadNumber", GetType(Integer))
            .Add("Milepost", GetType(Double))
            .Add("RoadName", GetType(String))
            .Add("DirectionAhead", GetType(String))
            .Add("DirectionBack", GetType(String))
        End With
        With ds.Tables.Add("LastPSC").Columns
            .Add("AdminUnitID", GetType(Integer))
            .Add("RoadNumber", GetType(Integer))
            .Add("FromMilepost", GetType(Double))
            .Add("ToMilepost", GetType(Double))
            .Add("RatingDate", GetType(DateTime))
            .Add("Lane", GetType(String))
            .Add("PSC", GetType(Integer))
            .Add("RigidRatingFlag", GetType(Boolean))
        End With
        With ds.Tables.Add("LaneType").Columns
            .Add("LaneTypeID", GetType(Integer))
            .Add("LaneCode", GetType(String))
        End With
        ds.ReadXml(dataFile, XmlReadMode.IgnoreSchema)
        _dataFile = dataFile
        _data = ds
    End Sub

    Private Shared Function SignedIn(ByVal adminID As Integer, ByVal userID As String, ByVal password As String) As Boolean
        Return Not String.IsNullOrEmpty(userID) AndAlso Not String.IsNullOrEmpty(password) AndAlso _
            _data.Tables("County").Select("AdminUnitID = " & adminID).Length > 0
    End Function

    Private Shared Sub RequireSignIn(ByVal adminID As Integer, ByVal userID As String, ByVal password As String)
        If Not SignedIn(adminID, userID, password) Then
            Throw New FaultException("The user name or password is not valid for admin unit " & adminID & ".")
        End If
    End Sub

    ''' <summary>
    ''' The admin unit's rows of a table, with only the given columns.
    ''' </summary>
    Private Shared Function AdminRows(ByVal table As String, ByVal adminID As Integer, ByVal ParamArray columns() As String) As DataTable
        Dim view As New DataView(_data.Tables(table), "AdminUnitID = " & adminID, "", DataViewRowState.CurrentRows)
        Return view.ToTable(table, False, columns)
    End Function

    ''' <summary>
    ''' A filter as frmDownload builds it ("'A','B'" or "3,5") as a list of values; Nothing for
    ''' an empty filter, which lets every road through.
    ''' </summary>
    Private Shared Function FilterValues(ByVal filter As String) As List(Of String)
        If String.IsNullOrEmpty(filter) Then Return Nothing
        Return filter.Split(","c).Select(Function(v) v.Trim().Trim("'"c)).ToList()
    End Function

    Public Function ValidateUser(ByVal request As ValidateUserRequest) As ValidateUserResponse Implements IVisRateService.ValidateUser
        SyncLock _lock
            Return New ValidateUserResponse(SignedIn(request.AdminUnitLicenseID, request.userID, request.password))
        End SyncLock
    End Function

    Public Function GetDownloadFilters(ByVal request As GetDownloadFiltersRequest) As GetDownloadFiltersResponse Implements IVisRateService.GetDownloadFilters
        SyncLock _lock
            RequireSignIn(request.AdminUnitLicenseID, request.userID, request.password)
            Dim roads As New DataView(_data.Tables("Road"), "AdminUnitID = " & request.AdminUnitLicenseID, "", DataViewRowState.CurrentRows)
            Dim ds As New DataSet("DownloadFilters")
            roads.Sort = "PavementRatingGroup"
            ds.Tables.Add(roads.ToTable("PavementRatingGroups", True, "PavementRatingGroup"))
            roads.Sort = "MaintenanceDistrict"
            ds.Tables.Add(roads.ToTable("MaintenanceDistricts", True, "MaintenanceDistrict"))
            roads.Sort = "FunctionClassTypeID"
            ds.Tables.Add(roads.ToTable("FunctionClasses", True, "FunctionClassTypeID", "FFC"))
            Return New GetDownloadFiltersResponse(ds)
        End SyncLock
    End Function

    Public Function GetRoadLog(ByVal request As GetRoadLogRequest) As GetRoadLogResponse Implements IVisRateService.GetRoadLog
        SyncLock _lock
            RequireSignIn(request.AdminUnitLicenseID, request.userID, request.password)
            Dim groups As List(Of String) = FilterValues(request.groupFilter)
            Dim districts As List(Of String) = FilterValues(request.distFilter)
            Dim classes As List(Of String) = FilterValues(request.ffcFilter)
            Dim roads As DataTable = AdminRows("Road", request.AdminUnitLicenseID, "RoadNumber", "RoadName", "BMP", "EMP", "PavementRatingGroup", "MaintenanceDistrict", "FunctionClassTypeID")
            For Each road As DataRow In roads.Select()
                If (groups IsNot Nothing AndAlso Not groups.Contains(road("PavementRatingGroup").ToString())) OrElse _
                   (districts IsNot Nothing AndAlso Not districts.Contains(road("MaintenanceDistrict").ToString())) OrElse _
                   (classes IsNot Nothing AndAlso Not classes.Contains(road("FunctionClassTypeID").ToString())) Then
                    road.Delete()
                End If
            Next
            roads.AcceptChanges()
            Dim ds As New DataSet("RoadLog")
            ds.Tables.Add(roads)
            Return New GetRoadLogResponse(ds)
        End SyncLock
    End Function

    Public Function GetReferencePoints(ByVal request As GetReferencePointsRequest) As GetReferencePointsResponse Implements IVisRateService.GetReferencePoints
        SyncLock _lock
            RequireSignIn(request.AdminUnitLicenseID, request.userID, request.password)
            Dim ds As New DataSet("ReferencePoints")
            ds.Tables.Add(AdminRows("ReferencePoint", request.AdminUnitLicenseID, "ReferencePointNodeID", "RoadNumber", "Milepost", "RoadName", "DirectionAhead", "DirectionBack"))
            Return New GetReferencePointsResponse(ds)
        End SyncLock
    End Function

    Public Function GetLastPSC(ByVal request As GetLastPSCRequest) As GetLastPSCResponse Implements IVisRateService.GetLastPSC
        SyncLock _lock
            RequireSignIn(request.AdminUnitLicenseID, request.userID, request.password)
            Dim ds As New DataSet("LastPSC")
            ds.Tables.Add(AdminRows("LastPSC", request.AdminUnitLicenseID, "RoadNumber", "FromMilepost", "ToMilepost", "RatingDate", "Lane", "PSC", "RigidRatingFlag"))
            Return New GetLastPSCResponse(ds)
        End SyncLock
    End Function

    ''' <summary>
    ''' Checks every rating row and returns one error (ID = RatingID) for each row it refuses. Each
    ''' accepted row replaces the road's last PSCs in the same lane that overlap it.
    ''' </summary>
    Public Function UploadSurfaceCondition(ByVal request As UploadSurfaceConditionRequest) As UploadSurfaceConditionResponse Implements IVisRateService.UploadSurfaceCondition
        SyncLock _lock
            Dim errors As New List(Of ProcessingErrors)
            Dim adminID As Integer = request.adminUnitLicenseID
            If Not SignedIn(adminID, request.userID, request.password) Then
                Dim signInError As New ProcessingErrors()
                signInError.IsPreProcessingError = True
                signInError.IsPreProcessingErrorSpecified = True
                signInError.PreProcessingErrorMessage = "The user name or password is not valid for admin unit " & adminID & "."
                errors.Add(signInError)
                Return New UploadSurfaceConditionResponse(errors.ToArray())
            End If

            Dim lastPSC As DataTable = _data.Tables("LastPSC")
            For Each rating As DataRow In request.ratings.Rows
                Dim message As String = RatingError(adminID, rating)
                If message IsNot Nothing Then
                    Dim rowError As New ProcessingErrors()
                    rowError.ID = CInt(rating("RatingID"))
                    rowError.IDSpecified = True
                    rowError.IsPreProcessingErrorSpecified = True
                    rowError.ErrorMessage = message
                    errors.Add(rowError)
                Else
                    Dim laneCode As String = _data.Tables("LaneType").Select("LaneTypeID = " & CInt(rating("lane")))(0)("LaneCode").ToString()
                    Dim bmp As Double = CDbl(rating("BMP"))
                    Dim emp As Double = CDbl(rating("EMP"))
                    For Each old As DataRow In lastPSC.Select("AdminUnitID = " & adminID & " AND RoadNumber = " & CInt(rating("RoadNumber")))
                        If old("Lane").ToString() = laneCode AndAlso CDbl(old("FromMilepost")) < emp AndAlso CDbl(old("ToMilepost")) > bmp Then
                            old.Delete()
                        End If
                    Next
                    lastPSC.Rows.Add(adminID, CInt(rating("RoadNumber")), bmp, emp, CDate(rating("DateRated")), laneCode, CInt(rating("PSC")), CInt(rating("RigidRatingFlag")) <> 0)
                End If
            Next
            _data.AcceptChanges()
            _data.WriteXml(_dataFile)
            Return New UploadSurfaceConditionResponse(errors.ToArray())
        End SyncLock
    End Function

    ''' <summary>
    ''' Why a rating row is refused, or Nothing when it is accepted: the road must be in the admin
    ''' unit's road log, the mileposts inside the road, the lane a known lane type ID, the PSC
    ''' between 0 and 100 and the rating dated.
    ''' </summary>
    Private Shared Function RatingError(ByVal adminID As Integer, ByVal rating As DataRow) As String
        Dim roadNumber As Integer
        If Not Integer.TryParse(rating("RoadNumber").ToString(), roadNumber) Then
            Return "Road number '" & rating("RoadNumber").ToString() & "' is not a number."
        End If
        Dim roads() As DataRow = _data.Tables("Road").Select("AdminUnitID = " & adminID & " AND RoadNumber = " & roadNumber)
        If roads.Length = 0 Then
            Return "Road " & roadNumber & " is not in the road log of admin unit " & adminID & "."
        End If
        Dim bmp, emp As Double
        If Not Double.TryParse(rating("BMP").ToString(), bmp) OrElse Not Double.TryParse(rating("EMP").ToString(), emp) OrElse _
           bmp < CDbl(roads(0)("BMP")) OrElse emp > CDbl(roads(0)("EMP")) OrElse bmp >= emp Then
            Return String.Format("Mileposts {0} to {1} are not inside road {2} ({3:0.000} to {4:0.000}).", rating("BMP"), rating("EMP"), roadNumber, roads(0)("BMP"), roads(0)("EMP"))
        End If
        Dim laneTypeID As Integer
        If Not Integer.TryParse(rating("lane").ToString(), laneTypeID) OrElse _
           _data.Tables("LaneType").Select("LaneTypeID = " & laneTypeID).Length = 0 Then
            Return "Unknown lane type '" & rating("lane").ToString() & "'."
        End If
        Dim psc As Double
        If Not Double.TryParse(rating("PSC").ToString(), psc) OrElse psc < 0 OrElse psc > 100 Then
            Return "PSC '" & rating("PSC").ToString() & "' is not between 0 and 100."
        End If
        If Not IsDate(rating("DateRated")) Then Return "The rating has no date."
        Return Nothing
    End Function

End Class

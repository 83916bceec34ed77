' Loads and saves the application's single row of settings in the properties table of a local
' database file, and exposes them as read-only properties. Construction first probes for a roads
' table, then loads the lane-type list and the settings. The probe result decides which lane-type
' column name is queried, so the probe must run before the load. SaveProperties replaces the
' stored row with one built from its arguments and then calls LoadProperties, so the properties
' change only through a save or an explicit reload. Each query gets a fresh connection built from
' ConnectionString.
Option Explicit On
Imports System.Data.OleDb

Public Class clsApplicationProperties

#Region " Member Variables "

    ''' <summary>
    ''' Segment length as text, where an empty string means none is stored; a stored decimal such as
    ''' 0.25 comes back as "0.25".
    ''' </summary>
    Private _segLen As String
    ''' <summary>
    ''' Index of the lanes-rated choice, or -1 when none is stored.
    ''' </summary>
    Private _laneIndex As Int32
    Private _disLen As Int32
    Private _numCracks As Int32
    Private _rater As String
    Private _fill As Boolean
    Private _core As Boolean
    Private _useVoice As Boolean
    ''' <summary>
    ''' Points at a database under the current user's application-data folder; the string-argument
    ''' constructor replaces it before any query runs.
    ''' </summary>
    Private _connString As String = "Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"
    ''' <summary>
    ''' Lane codes and descriptions, rebuilt as a new table on every LoadProperties call.
    ''' </summary>
    Private _dtLanes As DataTable
    ''' <summary>
    ''' Fixed segment-length choices, read through the default SegmentLengths property with indexes
    ''' 0 to 4.
    ''' </summary>
    Private _arySegLen() As Decimal = {0.1D, 0.25D, 0.5D, 0.75D, 1D}
    ''' <summary>
    ''' Set by DoRoadsExist and read by LoadProperties to pick its lane-type query.
    ''' </summary>
    Private _RoadsExist As Boolean = False

    Private _useDMI As Boolean
    Private _serialPort As String
    Private _adminID As Int32

    ''' <summary>
    ''' Key bytes, one per column from T1Key to P3Key; each is 0 when its stored value is null, and
    ''' all are left unchanged when the properties table has no row.
    ''' </summary>
    Private _t1key As Byte
    Private _t2key As Byte
    Private _t3key As Byte

    Private _l1key As Byte
    Private _l2key As Byte
    Private _l3key As Byte

    Private _a1key As Byte
    Private _a2key As Byte
    Private _a3key As Byte

    Private _p1key As Byte
    Private _p2key As Byte
    Private _p3key As Byte

#End Region

#Region " Member Functions "

    ''' <summary>
    ''' The probe runs before the load because LoadProperties chooses its lane-type query from
    ''' RoadsExist.
    ''' </summary>
    Public Sub New()
        DoRoadsExist()
        LoadProperties()
    End Sub

    Public Sub New(ByVal connectionString As String)
        ' Assigned first so that both the probe and the load use the supplied database.
        Me.ConnectionString = connectionString
        DoRoadsExist()
        LoadProperties()
    End Sub

    Public ReadOnly Property RoadsExist() As Boolean
        Get
            Return _RoadsExist
        End Get
    End Property

    Public ReadOnly Property LaneTypes() As DataTable
        Get
            Return _dtLanes
        End Get
    End Property

    ''' <summary>
    ''' Returns the highest valid index, not the count: 5 choices give 4, so loops run from 0 to
    ''' this value.
    ''' </summary>
    Public ReadOnly Property SegmentLengthsArraySize() As Integer
        Get
            Return _arySegLen.Length - 1
        End Get
    End Property

    ''' <summary>
    ''' An index outside 0 to SegmentLengthsArraySize raises IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property SegmentLengths(ByVal index As Integer) As Decimal
        Get
            Return _arySegLen(index)
        End Get
    End Property

    Public ReadOnly Property SegmentLength() As String
        Get
            Return _segLen
        End Get
    End Property

    Public ReadOnly Property LanesRatedIndex() As Integer
        Get
            Return _laneIndex
        End Get
    End Property

    Public ReadOnly Property DistressLength() As Integer
        Get
            Return _disLen
        End Get
    End Property

    Public ReadOnly Property NumberOfCracks() As Integer
        Get
            Return _numCracks
        End Get
    End Property

    Public ReadOnly Property CoreDistressOnlyFlag() As Boolean
        Get
            Return _core
        End Get
    End Property

    Public ReadOnly Property AutoFillFlag() As Boolean
        Get
            Return _fill
        End Get
    End Property

    Public ReadOnly Property Rater() As String
        Get
            Return _rater
        End Get
    End Property

    Public Property ConnectionString() As String
        Get
            Return _connString
        End Get
        Set(ByVal Value As String)
            _connString = Value
        End Set
    End Property

    Public ReadOnly Property UseDMI() As Boolean
        Get
            Return _useDMI
        End Get
    End Property

    Public ReadOnly Property SerialPort() As String
        Get
            Return _serialPort
        End Get
    End Property

    Public ReadOnly Property AdminUnitLicenseID() As Int32
        Get
            Return _adminID
        End Get
    End Property

    Public ReadOnly Property UseVoice() As Boolean
        Get
            Return _useVoice
        End Get
    End Property

    Public ReadOnly Property T1key() As Byte
        Get
            Return _t1key
        End Get
    End Property

    Public ReadOnly Property T2key() As Byte
        Get
            Return _t2key
        End Get
    End Property

    Public ReadOnly Property T3key() As Byte
        Get
            Return _t3key
        End Get
    End Property

    Public ReadOnly Property L1key() As Byte
        Get
            Return _l1key
        End Get
    End Property

    Public ReadOnly Property L2key() As Byte
        Get
            Return _l2key
        End Get
    End Property

    Public ReadOnly Property L3key() As Byte
        Get
            Return _l3key
        End Get
    End Property

    Public ReadOnly Property A1key() As Byte
        Get
            Return _a1key
        End Get
    End Property

    Public ReadOnly Property A2key() As Byte
        Get
            Return _a2key
        End Get
    End Property

    Public ReadOnly Property A3key() As Byte
        Get
            Return _a3key
        End Get
    End Property

    Public ReadOnly Property P1key() As Byte
        Get
            Return _p1key
        End Get
    End Property

    Public ReadOnly Property P2key() As Byte
        Get
            Return _p2key
        End Get
    End Property

    Public ReadOnly Property P3key() As Byte
        Get
            Return _p3key
        End Get
    End Property

    ''' <summary>
    ''' Probes for a roads table by running a one-row select. Any exception, whether from a missing
    ''' table, a missing file or a failed open, leaves RoadsExist False.
    ''' </summary>
    Public Sub DoRoadsExist()
        Dim cmd As New OleDbCommand
        Try
            cmd.Connection = New OleDbConnection(ConnectionString)
            cmd.CommandText = "select top 1 * from roads"
            cmd.CommandType = CommandType.Text
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            _RoadsExist = True
        Catch ex As Exception
            _RoadsExist = False
        Finally
            ' Closes the probe connection whether or not the query succeeded.
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new, unopened connection; the adapters that receive it open and close it
    ''' themselves during Fill and Update.
    ''' </summary>
    Public Function Connect() As OleDbConnection
        Connect = New OleDbConnection(ConnectionString)
    End Function

    ''' <summary>
    ''' Writes the arguments as the single settings row, then reloads the fields. It returns False
    ''' without touching the database when SegmentLength is neither empty nor numeric. For example,
    ''' "abc" returns False, "" stores null and "0.25" stores 0.25. The key arguments are Object, so
    ''' a byte or DBNull.Value goes straight into its column.
    ''' </summary>
    Public Function SaveProperties(ByVal RatersInitials As String, ByVal SegmentLength As String, ByVal LaneTypeIndex As Int32, ByVal DistressLength As Int32, ByVal NumberCracks As Int32, ByVal AutoFillFlag As Boolean, ByVal CoreOnlyFlag As Boolean, ByVal AdminID As Int32, ByVal UseDMI As Boolean, ByVal SerialPort As String, ByVal UseVoice As Boolean, _
                                   ByVal t1key As Object, ByVal t2key As Object, ByVal t3key As Object, _
                                   ByVal l1key As Object, ByVal l2key As Object, ByVal l3key As Object, _
                                   ByVal a1key As Object, ByVal a2key As Object, ByVal a3key As Object, _
                                   ByVal p1key As Object, ByVal p2key As Object, ByVal p3key As Object) As Boolean
        Dim dt As DataTable
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder
        Dim dr As DataRow

        Try
            If Not IsNumeric(SegmentLength) And SegmentLength <> "" Then Return False
            dt = New DataTable
            da = New OleDbDataAdapter("select * from properties", Connect)
            cb = New OleDbCommandBuilder(da)
            ' The command builder derives the insert and delete commands that da.Update uses from
            ' this select text.
            da.Fill(dt)

            'we only want one row
            dr = dt.NewRow
            ' When a row exists, the new row starts as a copy of it and the original is marked
            ' deleted, so Update removes the old row and inserts the new one. Rows after the first
            ' are left as they are.
            If dt.Rows.Count > 0 Then
                ' Columns not set below, such as UploadKey and UploadStarted, keep their values.
                dr.ItemArray = dt.Rows(0).ItemArray
                dt.Rows(0).Delete()
            End If
            dr("PropID") = 1 'ApplicationProperties Table has one record.  Use ID 1 to index row
            dr("Rater") = RatersInitials
            dr("DistressLength") = DistressLength
            dr("NumberCracks") = NumberCracks
            dr("LanesRated") = LaneTypeIndex
            dr("AutoFill") = AutoFillFlag
            dr("CoreOnly") = CoreOnlyFlag
            If SegmentLength <> "" Then
                dr("SegmentLength") = CDec(SegmentLength)
            Else
                dr("SegmentLength") = DBNull.Value
            End If
            ' An AdminID of 0 is stored as null, which LoadProperties reads back as -1.
            If AdminID = 0 Then
                dr("AdminID") = DBNull.Value
            Else
                dr("AdminID") = AdminID
            End If
            dr("SerialPort") = SerialPort
            dr("UseDMI") = UseDMI
            dr("UseVoice") = UseVoice
            dr("T1Key") = t1key
            dr("T2Key") = t2key
            dr("T3Key") = t3key
            dr("L1Key") = l1key
            dr("L2Key") = l2key
            dr("L3Key") = l3key
            dr("A1Key") = a1key
            dr("A2Key") = a2key
            dr("A3Key") = a3key
            dr("P1Key") = p1key
            dr("P2Key") = p2key
            dr("P3Key") = p3key

            dt.Rows.Add(dr)
            da.Update(dt)
            dt.Dispose()
            cb.Dispose()
            da.Dispose()
            'now reload the properties
            LoadProperties()
            ' True is returned only after the reload has succeeded; if the reload fails, its
            ' exception propagates instead.
            Return True
        Catch ex As OleDbException
            ' Only OleDbException is caught here and it is rethrown; other exceptions propagate
            ' unchanged.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the lane-type table and copies the first settings row into the fields, substituting
    ''' defaults for nulls. Rater, SegmentLength and SerialPort become empty text, DistressLength
    ''' and NumberCracks become 1, LanesRated and AdminID become -1, and the key bytes become 0.
    ''' </summary>
    Public Sub LoadProperties()
        Dim da As OleDbDataAdapter
        Dim dtProperties As DataTable
        Dim cmd As OleDbCommand

        Try
            _dtLanes = New DataTable
            ' The two queries differ only in the description column's name; the alias gives the
            ' result the columns lanecode and description either way.
            If RoadsExist Then
                da = New OleDbDataAdapter("select lanecode,description from lanetype order by sortorder", Connect())
                da.Fill(_dtLanes)
            Else
                da = New OleDbDataAdapter("select lanecode,[desc] as description from lanetype order by sortorder", Connect())
                da.Fill(_dtLanes)
            End If
            da.Dispose()

            'read from the properties table to get a default distress length and number of cracks
            dtProperties = New DataTable
            da = New OleDbDataAdapter
            cmd = New OleDbCommand
            cmd.CommandText = "select * from properties"
            cmd.Connection = Connect()
            cmd.CommandType = CommandType.Text
            da.SelectCommand = cmd
            da.Fill(dtProperties)
            ' Only the first row is read, matching the single row that SaveProperties keeps.
            If dtProperties.Rows.Count > 0 Then
                'read if exists
                If Not dtProperties.Rows(0)("Rater") Is DBNull.Value Then
                    _rater = dtProperties.Rows(0)("Rater")
                Else
                    _rater = ""
                End If

                If Not dtProperties.Rows(0)("DistressLength") Is DBNull.Value Then
                    _disLen = dtProperties.Rows(0)("DistressLength")
                Else
                    _disLen = 1
                End If

                If Not dtProperties.Rows(0)("NumberCracks") Is DBNull.Value Then
                    _numCracks = dtProperties.Rows(0)("NumberCracks")
                Else
                    _numCracks = 1
                End If

                If Not dtProperties.Rows(0)("LanesRated") Is DBNull.Value Then
                    _laneIndex = dtProperties.Rows(0)("LanesRated")
                Else
                    _laneIndex = -1
                End If

                If Not dtProperties.Rows(0)("SegmentLength") Is DBNull.Value Then
                    ' Passing through Decimal formats the text with the current culture; for
                    ' example, a stored 0.5 becomes "0.5".
                    _segLen = CStr(CDec(dtProperties.Rows(0)("SegmentLength")))
                Else
                    _segLen = ""
                End If

                If Not dtProperties.Rows(0)("AdminID") Is DBNull.Value Then
                    _adminID = dtProperties.Rows(0)("AdminID")
                Else
                    _adminID = -1
                End If

                If Not dtProperties.Rows(0)("SerialPort") Is DBNull.Value Then
                    _serialPort = dtProperties.Rows(0)("SerialPort").ToString
                Else
                    _serialPort = ""
                End If

                ' These four columns have no null check, so each must hold a value; a null raises
                ' an invalid-cast exception.
                _fill = dtProperties.Rows(0)("AutoFill")
                _core = dtProperties.Rows(0)("CoreOnly")
                _useDMI = dtProperties.Rows(0)("UseDMI")
                _useVoice = dtProperties.Rows(0)("UseVoice")

                If Not dtProperties.Rows(0)("T1Key") Is DBNull.Value Then
                    ' The value goes through its text form, so text that is not a whole number
                    ' from 0 to 255 raises an exception, which the catch below rethrows.
                    _t1key = CByte(dtProperties.Rows(0)("T1Key").ToString)
                Else
                    _t1key = 0
                End If

                If Not dtProperties.Rows(0)("T2Key") Is DBNull.Value Then
                    _t2key = CByte(dtProperties.Rows(0)("T2Key").ToString)
                Else
                    _t2key = 0
                End If

                If Not dtProperties.Rows(0)("T3Key") Is DBNull.Value Then
                    _t3key = CByte(dtProperties.Rows(0)("T3Key").ToString)
                Else
                    _t3key = 0
                End If

                ' Column lookup by name ignores case here, so "l1Key" reads the L1Key column that
                ' SaveProperties writes.
                If Not dtProperties.Rows(0)("l1Key") Is DBNull.Value Then
                    _l1key = CByte(dtProperties.Rows(0)("l1Key").ToString)
                Else
                    _l1key = 0
                End If

                If Not dtProperties.Rows(0)("l2Key") Is DBNull.Value Then
                    _l2key = CByte(dtProperties.Rows(0)("l2Key").ToString)
                Else
                    _l2key = 0
                End If

                If Not dtProperties.Rows(0)("l3Key") Is DBNull.Value Then
                    _l3key = CByte(dtProperties.Rows(0)("l3Key").ToString)
                Else
                    _l3key = 0
                End If

                If Not dtProperties.Rows(0)("a1Key") Is DBNull.Value Then
                    _a1key = CByte(dtProperties.Rows(0)("a1Key").ToString)
                Else
                    _a1key = 0
                End If

                If Not dtProperties.Rows(0)("a2Key") Is DBNull.Value Then
                    _a2key = CByte(dtProperties.Rows(0)("a2Key").ToString)
                Else
                    _a2key = 0
                End If

                If Not dtProperties.Rows(0)("a3Key") Is DBNull.Value Then
                    _a3key = CByte(dtProperties.Rows(0)("a3Key").ToString)
                Else
                    _a3key = 0
                End If

                If Not dtProperties.Rows(0)("p1Key") Is DBNull.Value Then
                    _p1key = CByte(dtProperties.Rows(0)("p1Key").ToString)
                Else
                    _p1key = 0
                End If

                If Not dtProperties.Rows(0)("p2Key") Is DBNull.Value Then
                    _p2key = CByte(dtProperties.Rows(0)("p2Key").ToString)
                Else
                    _p2key = 0
                End If

                If Not dtProperties.Rows(0)("p3Key") Is DBNull.Value Then
                    _p3key = CByte(dtProperties.Rows(0)("p3Key").ToString)
                Else
                    _p3key = 0
                End If

            Else 'doesn't exist, use default values
                ' With no stored row, AutoFill starts on and the other fields take the same
                ' defaults used for nulls. Rater, UseVoice and the key bytes are not set here and
                ' keep whatever they held before.
                _fill = True
                _core = False
                _laneIndex = -1
                _disLen = 1
                _numCracks = 1
                _segLen = ""
                _useDMI = False
                _adminID = -1
                _serialPort = ""
            End If

        Catch ex As OleDbException
            Throw ex

        Catch ex As Exception
            Throw ex

        End Try
    End Sub

#End Region

End Class

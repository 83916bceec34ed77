''' <summary>
''' One node class serves all three tree item kinds. Which fields hold real data depends on
''' NodeType, so callers should check it before reading road or milepost values.
''' </summary>
Public Class RoadNode
    Inherits System.Windows.Forms.TreeNode

    Public Enum Type As Integer
        Road = 0
        ReferencePoint = 1
        SurfaceCondition = 2
    End Enum

    Private _type As Type
    Private _rdNum As Integer
    Private _refPtID As Integer
    Private _bmp As Decimal
    Private _emp As Decimal
    Private _rdName As String


    ''' <summary>Constructs a RoadNode Object for use in the Road Network Treeview
    '''          (a road heading is the parent node that displays 'SR### from MP ## to MP ##'
    '''          and its child node may contain a reference point or a surface condition)</summary>
    ''' <param name="NodeText">The text to display for this node</param>
    ''' <param name="RdName">Name of the road (4+4 format)</param>
    ''' <param name="RdNumber">Numeric identifer of a road</param>
    ''' <param name="RdBMP">Beginning Milepost (BMP) of road section</param>
    ''' <param name="RdEMP">Ending Milepost (EMP) of road section</param>
    Public Sub New(ByVal NodeText As String, ByVal RdName As String, ByVal RdNumber As Integer, ByVal RdBMP As Decimal, ByVal RdEMP As Decimal)
        Me.Text = NodeText
        _type = Type.Road
        _rdNum = RdNumber
        _bmp = RdBMP
        _emp = RdEMP
        _rdName = RdName
        ' A road section has no reference point, so -1 marks ReferencePointNodeID as unset.
        _refPtID = -1 'unused, hence negative
    End Sub

    ''' <summary>Constructs a RoadNode Object for use in the Road Network Treeview
    ''' (a Reference Point is the child of a road section) </summary>
    ''' <param name="NodeText">The text to display for this node</param>
    ''' <param name="ReferencePointNodeID">The ReferencePointNodeID from the database that Links to the reference point table</param>
    ''' <param name="RefMilepost">The Milepost from the parent section</param>
    ''' <param name="node">The Parent Node that Dictates Road/Milepost</param>
    Public Sub New(ByVal NodeText As String, ByVal ReferencePointNodeID As Integer, ByVal RefMilepost As Decimal, ByVal node As RoadNode)
        Me.Text = NodeText
        _type = Type.ReferencePoint
        _refPtID = ReferencePointNodeID
        ' The parent must not be Nothing, since its road number, end milepost and name are read
        ' here. They are copied once and never refreshed, because every property is read-only.
        _rdNum = node.RoadNumber
        ' For a reference point, BMP holds the point's own milepost rather than the section start.
        ' EMP is taken from the parent section.
        _bmp = RefMilepost
        _emp = node.EMP
        _rdName = node.RoadName
        ' Child kinds get distinct colours. Road sections keep the tree's default colour.
        Me.ForeColor = Color.Green
    End Sub

    ''' <summary>Constructs a RoadNode Object for use in the Road Network Treeview
    ''' (a Surface Condition is the the child of a road section and can be sub classed grind, overlay, new pavement... ) </summary>
    ''' <param name="NodeText">The text to display for this node</param>
    Public Sub New(ByVal NodeText As String)
        Me.Text = NodeText
        _type = Type.SurfaceCondition
        ' Surface conditions carry no road data. Every numeric field is -1 and the name is empty,
        ' so a -1 road number or milepost means "not a road node", not a real value.
        _refPtID = -1
        _rdNum = -1
        _bmp = -1
        _emp = -1
        _rdName = ""
        Me.ForeColor = Color.DarkRed
    End Sub

    ''' <summary>Property designating the type of road node object being embedded in the treeview</summary>
    ''' <returns>Node Type: Road Section, Reference Point, or Surface Condition</returns>
    Public ReadOnly Property NodeType() As Type
        Get
            Return _type
        End Get
    End Property
    ''' <summary>Property designating the name of a road (4+4 format) assuming the NodeType is a Road Section or Reference Point</summary>
    ''' <returns>Name of the road as a String in the 4+4 Format</returns>
    Public ReadOnly Property RoadName() As String
        Get
            Return _rdName
        End Get
    End Property
    ''' <summary>Property designating the Road Number (for a road section) that this node is associated with </summary>
    ''' <returns>Road Number as an Integer</returns>
    Public ReadOnly Property RoadNumber() As Integer
        Get
            Return _rdNum
        End Get
    End Property
    ''' <summary>Property designating the Beginning Milepost of the node object</summary>
    ''' <returns>Beginning Milepost of Road Section or Surface Condition</returns>
    Public ReadOnly Property BMP() As Decimal
        Get
            Return _bmp
        End Get
    End Property
    ''' <summary>Property designating the Ending Milepost of the node object</summary>
    ''' <returns>Ending Milepost of Road Section (unused for ref points)</returns>
    Public ReadOnly Property EMP() As Decimal
        Get
            Return _emp
        End Get
    End Property

    ''' <summary>Property returns the database ID of the reference point if the node object is a reference point</summary>
    ''' <returns>An Integer of the database indentifier if the node object is a reference point.</returns>
    Public ReadOnly Property ReferencePointNodeID() As Integer
        Get
            Return _refPtID
        End Get
    End Property


End Class

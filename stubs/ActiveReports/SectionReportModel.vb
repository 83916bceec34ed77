' Stand-in for GrapeCity ActiveReports' section model (sections and report controls), because no
' package registry here serves ActiveReports: the members the report designer files set.
' Sizes and positions are in inches, as the designer files give them.
Namespace Global.GrapeCity.ActiveReports.SectionReportModel

    Public Enum GroupKeepTogether
        None
        FirstDetail
        All
    End Enum

    ''' <summary>A control placed on a section.</summary>
    Public MustInherit Class ARControl
        Implements System.ComponentModel.ISupportInitialize

        Public Name As String
        Public Left As Single
        Public Top As Single
        Public Width As Single
        Public Height As Single
        Public Style As String = ""
        Public Visible As Boolean = True
        Public Text As String = ""

        ''' <summary>Fills Text from the row's DataField, when the control is bound.</summary>
        Friend Overridable Sub Bind(ByVal row As DataRow)
        End Sub

        Friend Sub BindField(ByVal row As DataRow, ByVal field As String, ByVal format As String)
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return
            If Not row.Table.Columns.Contains(field) OrElse IsDBNull(row(field)) Then
                Text = ""
            ElseIf Not String.IsNullOrEmpty(format) AndAlso TypeOf row(field) Is IFormattable Then
                Text = CType(row(field), IFormattable).ToString(format, Nothing)
            Else
                Text = row(field).ToString()
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits ARControl

        Public DataField As String
        Public HyperLink As String

        Friend Overrides Sub Bind(ByVal row As DataRow)
            BindField(row, DataField, Nothing)
        End Sub
    End Class

    Public Class TextBox
        Inherits ARControl

        Public DataField As String
        Public OutputFormat As String

        Friend Overrides Sub Bind(ByVal row As DataRow)
            BindField(row, DataField, OutputFormat)
        End Sub
    End Class

    ''' <summary>Page number text: FormatString with {PageNumber} and {PageCount}.</summary>
    Public Class ReportInfo
        Inherits ARControl

        Public FormatString As String = "{PageNumber}"
    End Class

    Public Class Line
        Inherits ARControl

        Public LineWeight As Single
        Public X1 As Single
        Public X2 As Single
        Public Y1 As Single
        Public Y2 As Single
    End Class

    ''' <summary>A band of the report; BeforePrint is raised after its bound controls are filled.</summary>
    Public MustInherit Class Section
        Public Name As String
        Public Height As Single
        Public BackColor As System.Drawing.Color
        Public CanGrow As Boolean = True
        Public ReadOnly Controls As New List(Of ARControl)

        Public Event BeforePrint As EventHandler

        Friend Sub Fill(ByVal row As DataRow)
            For Each c As ARControl In Controls
                c.Bind(row)
            Next
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    ''' <summary>Starts a new group whenever the value of DataField changes from one row to the next.</summary>
    Public Class GroupHeader
        Inherits Section

        Public DataField As String
        Public GroupKeepTogether As GroupKeepTogether
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

End Namespace

Imports BaseObject = Pelravia.Bank.Model.AdEntity

#Region "B_CustomizedReportSortFields Class "
Namespace Model
    ''' <summary>
    ''' Holds one sort field of a customized report: its own key, the report it belongs to, a
    ''' database field name and a sort direction. Each value sits behind an overridable property.
    ''' </summary>
    Public Class b_CustomizedReportSortFields
        Inherits BaseObject

#Region " Constructors "

        ''' <summary>
        ''' Leaves every property Nothing, so callers set only the values they need.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns the backing fields directly, so any overridden property setters in derived
        ''' classes do not run during construction.
        ''' </summary>
        Public Sub New(ByVal b_customizedreportsortfieldid As Integer?, ByVal customizedreportid As Integer?, ByVal dbfieldname As String, ByVal sortdirection As Integer?)
            _b_CustomizedReportSortFieldId = b_customizedreportsortfieldid
            _CustomizedReportId = customizedreportid
            _DbFieldName = dbfieldname
            _SortDirection = sortdirection
        End Sub

#End Region

#Region " Public Properties"

        ''' <summary>
        ''' Integer? lets each numeric value be Nothing, which means no value rather than zero.
        ''' </summary>
        Private _b_CustomizedReportSortFieldId As Integer?
        Public Overridable Property b_CustomizedReportSortFieldId() As Integer?
            Get
                Return _b_CustomizedReportSortFieldId
            End Get
            Set(ByVal value As Integer?)
                _b_CustomizedReportSortFieldId = value
            End Set
        End Property

        Private _CustomizedReportId As Integer?
        Public Overridable Property CustomizedReportId() As Integer?
            Get
                Return _CustomizedReportId
            End Get
            Set(ByVal value As Integer?)
                _CustomizedReportId = value
            End Set
        End Property

        Private _DbFieldName As String
        Public Overridable Property DbFieldName() As String
            Get
                Return _DbFieldName
            End Get
            Set(ByVal value As String)
                _DbFieldName = value
            End Set
        End Property

        Private _SortDirection As Integer?
        Public Overridable Property SortDirection() As Integer?
            Get
                Return _SortDirection
            End Get
            Set(ByVal value As Integer?)
                _SortDirection = value
            End Set
        End Property

#End Region

    End Class
End Namespace
#End Region

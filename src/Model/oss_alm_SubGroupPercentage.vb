' Holds one record's values as nullable fields: two ids and a decimal value for a column, a
' formula id with its own decimal value, and who created and last modified it and when. Each value
' sits in a private backing field reached through an Overridable property, so a subclass can
' replace getter or setter behaviour. Nothing is computed or checked. Callers fill the object
' through the full constructor or by setting properties one at a time, and any value left unset
' reads back as Nothing.
Namespace Model
    Public Class oss_alm_SubGroupPercentage
#Region "Constructors"
        ''' <summary>
        ''' Leaves every field as Nothing, so all ten properties report HasValue False until each
        ''' one is set.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Copies the ten arguments into the backing fields with no range or null checks, so a
        ''' ColumnPercentage of 150 or -3 is stored as is, and Nothing keeps that field empty. Audit
        ''' fields are not filled automatically. Arguments match by position, so swapping two
        ''' Integer? ids still compiles.
        ''' </summary>
        Public Sub New(ByVal subgrouppercentageid As Integer?, ByVal subgroupitemid As Integer?, ByVal subgroupcolumnid As Integer?, ByVal columnpercentage As Decimal?, ByVal ossformulaid As Integer?, ByVal ossformulapercentage As Decimal?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
            _SubGroupPercentageId = subgrouppercentageid
            _SubGroupItemId = subgroupitemid
            _SubGroupColumnId = subgroupcolumnid
            _ColumnPercentage = columnpercentage
            _OSSFormulaId = ossformulaid
            _OSSFormulaPercentage = ossformulapercentage
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#End Region
#Region "Public Properties"
        ''' <summary>
        ''' Accessors read and write the field directly. The constructor writes backing fields, so
        ''' it bypasses any subclass override of these setters.
        ''' </summary>
        Public Overridable Property SubGroupPercentageId() As Integer?
            Get
                Return _SubGroupPercentageId
            End Get
            Set(ByVal Value As Integer?)
                _SubGroupPercentageId = Value
            End Set
        End Property
        Private _SubGroupPercentageId As Integer?
        Public Overridable Property SubGroupItemId() As Integer?
            Get
                Return _SubGroupItemId
            End Get
            Set(ByVal Value As Integer?)
                _SubGroupItemId = Value
            End Set
        End Property
        Private _SubGroupItemId As Integer?
        Public Overridable Property SubGroupColumnId() As Integer?
            Get
                Return _SubGroupColumnId
            End Get
            Set(ByVal Value As Integer?)
                _SubGroupColumnId = Value
            End Set
        End Property
        Private _SubGroupColumnId As Integer?
        ''' <summary>
        ''' Decimal? keeps base-10 values such as 12.5 exactly; no scale or bound is enforced.
        ''' </summary>
        Public Overridable Property ColumnPercentage() As Decimal?
            Get
                Return _ColumnPercentage
            End Get
            Set(ByVal Value As Decimal?)
                _ColumnPercentage = Value
            End Set
        End Property
        Private _ColumnPercentage As Decimal?
        Public Overridable Property OSSFormulaId() As Integer?
            Get
                Return _OSSFormulaId
            End Get
            Set(ByVal Value As Integer?)
                _OSSFormulaId = Value
            End Set
        End Property
        Private _OSSFormulaId As Integer?
        ''' <summary>
        ''' Unbounded, and it may be Nothing independently of OSSFormulaId.
        ''' </summary>
        Public Overridable Property OSSFormulaPercentage() As Decimal?
            Get
                Return _OSSFormulaPercentage
            End Get
            Set(ByVal Value As Decimal?)
                _OSSFormulaPercentage = Value
            End Set
        End Property
        Private _OSSFormulaPercentage As Decimal?
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Integer?)
                _CreatedBy = Value
            End Set
        End Property
        Private _CreatedBy As Integer?
        ''' <summary>
        ''' The DateTime Kind the caller sets is stored unchanged.
        ''' </summary>
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As DateTime?)
                _CreatedOn = Value
            End Set
        End Property
        Private _CreatedOn As DateTime?
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Integer?)
                _LastModifiedBy = Value
            End Set
        End Property
        Private _LastModifiedBy As Integer?
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As DateTime?)
                _LastModifiedOn = Value
            End Set
        End Property
        Private _LastModifiedOn As DateTime?
#End Region
    End Class
End Namespace

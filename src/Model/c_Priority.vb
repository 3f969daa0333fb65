' Holds the values of one priority record in memory and carries column metadata for each value,
' for use by whatever code reads the AdDbColumnInfo attributes. Each public property is a plain
' pass-through to a private backing field, with no validation, defaulting or database access
' inside the class. Instances come either empty from the parameterless constructor, with every
' field Nothing, or fully populated from the nine-argument constructor; after that, properties may
' be set in any order.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
    ''' <summary>
    ''' Equals is not overridden, so two instances holding identical values still compare by
    ''' reference. Every property is Overridable, so a subclass may change what a getter or setter
    ''' does.
    ''' </summary>
    Public Class c_Priority
#Region "Constructors"

        ''' <summary>Initializes a new instance of the <see cref="c_Priority"></see> class.</summary>
        Public Sub New()
        End Sub 'New

        ''' <summary>Initializes a new instance of the <see cref="c_Priority"></see> class.</summary>
        Public Sub New(ByVal priorityid As System.Nullable(Of Integer), ByVal parentpriorityid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), _
         ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal priorityname As String, ByVal printorder As System.Nullable(Of Integer), ByVal showinreport As System.Nullable(Of Boolean))
            ' Arguments are copied strictly by position. Six of them are Integer? or DateTime? and
            ' sit next to one another, so passing createdby where parentpriorityid belongs still
            ' compiles and silently stores the wrong value.
            _PriorityId = priorityid
            _ParentPriorityId = parentpriorityid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            ' A Nothing or empty name is stored as given; no trimming or length check happens
            ' here.
            _PriorityName = priorityname
            _PrintOrder = printorder
            _ShowInReport = showinreport
        End Sub 'New 

#End Region


#Region "Public Properties"

        ''' <summary>
        ''' Nothing, with HasValue False, is the starting value whenever the parameterless
        ''' constructor is used. Reading .Value on it throws InvalidOperationException, so check
        ''' HasValue or use GetValueOrDefault.
        ''' </summary>
        Private _PriorityId As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType.Int32, "", "PriorityId", 0, 4, False, False, False, True, True, _
        Nothing, GetType (Integer), True, False, Nothing, True, False, Nothing, _
        Nothing, 10, 255, GetType (SqlTypes.SqlInt32), "int")> _
        Public Overridable Property PriorityId() As System.Nullable(Of Integer)
            Get
                ' Nullable(Of Integer) is a structure, so the caller receives a copy, and changing
                ' that copy never alters the stored id.
                Dim result As System.Nullable(Of Integer) = _PriorityId
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _PriorityId = Value
            End Set
        End Property


        ''' <summary>
        ''' Nothing in this class compares this value with PriorityId, so any id, including this
        ''' record's own, is accepted.
        ''' </summary>
        Private _ParentPriorityId As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType.Int32, "", "ParentPriorityId", 0, 4, False, False, True, False, False, _
        Nothing, GetType (Integer), False, False, Nothing, False, False, Nothing, _
        Nothing, 10, 255, GetType (SqlTypes.SqlInt32), "int")> _
        Public Overridable Property ParentPriorityId() As System.Nullable(Of Integer)
            Get
                Dim result As System.Nullable(Of Integer) = _ParentPriorityId
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ParentPriorityId = Value
            End Set
        End Property


        Private _CreatedBy As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType.Int32, "", "CreatedBy", 0, 4, False, False, True, False, False, _
        Nothing, GetType (Integer), False, False, Nothing, False, False, Nothing, _
        Nothing, 10, 255, GetType (SqlTypes.SqlInt32), "int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Dim result As System.Nullable(Of Integer) = _CreatedBy
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' The timestamp is not filled in automatically; callers must set it. The DateTime is kept
        ''' exactly as passed, with its Kind unchanged and no conversion between local and UTC.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        <AdDbColumnInfo(DbType.DateTime, "", "CreatedOn", 0, 8, False, False, True, False, False, _
        Nothing, GetType (DateTime), False, False, Nothing, False, False, Nothing, _
        Nothing, 23, 3, GetType (SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Dim result As System.Nullable(Of DateTime) = _CreatedOn
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property


        Private _LastModifiedBy As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType.Int32, "", "LastModifiedBy", 0, 4, False, False, True, False, False, _
        Nothing, GetType (Integer), False, False, Nothing, False, False, Nothing, _
        Nothing, 10, 255, GetType (SqlTypes.SqlInt32), "int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Dim result As System.Nullable(Of Integer) = _LastModifiedBy
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' The last-modified pair is not updated when other properties change; keeping it current
        ''' is the caller's job.
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        <AdDbColumnInfo(DbType.DateTime, "", "LastModifiedOn", 0, 8, False, False, True, False, False, _
        Nothing, GetType (DateTime), False, False, Nothing, False, False, Nothing, _
        Nothing, 23, 3, GetType (SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Dim result As System.Nullable(Of DateTime) = _LastModifiedOn
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property


        Private _PriorityName As String
        <AdDbColumnInfo(DbType.String, "", "PriorityName", 0, 400, False, False, False, False, False, _
        Nothing, GetType (String), False, False, Nothing, False, False, Nothing, _
        Nothing, 255, 255, GetType (SqlTypes.SqlString), "varchar")> _
        Public Overridable Property PriorityName() As String
            Get
                Dim result As String = _PriorityName
                Return result
            End Get
            Set(ByVal Value As String)
                _PriorityName = Value
            End Set
        End Property


        ''' <summary>
        ''' No default is applied in code, so an instance built with the parameterless constructor
        ''' has PrintOrder Nothing rather than a number, and sorting by it must decide where Nothing
        ''' goes.
        ''' </summary>
        Private _PrintOrder As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType.Int32, "", "PrintOrder", 0, 4, False, False, False, False, False, _
        Nothing, GetType (Integer), False, True, 0, False, False, Nothing, _
        Nothing, 10, 255, GetType (SqlTypes.SqlInt32), "int")> _
        Public Overridable Property PrintOrder() As System.Nullable(Of Integer)
            Get
                Dim result As System.Nullable(Of Integer) = _PrintOrder
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _PrintOrder = Value
            End Set
        End Property


        ''' <summary>
        ''' Three states are possible: True, False or Nothing. In Visual Basic, "If p.ShowInReport
        ''' Then" treats Nothing as False, so an unset value behaves like False there. By contrast,
        ''' p.ShowInReport.Value throws when the value is Nothing.
        ''' </summary>
        Private _ShowInReport As System.Nullable(Of Boolean)
        <AdDbColumnInfo(DbType.Boolean, "", "ShowInReport", 0, 1, False, False, False, False, False, _
        Nothing, GetType (Boolean), False, True, 1, False, False, Nothing, _
        Nothing, 255, 255, GetType (SqlTypes.SqlBoolean), "bit")> _
        Public Overridable Property ShowInReport() As System.Nullable(Of Boolean)
            Get
                Dim result As System.Nullable(Of Boolean) = _ShowInReport
                Return result
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                ' Assigning Nothing clears the value rather than setting it to False.
                _ShowInReport = Value
            End Set
        End Property

#End Region


    End Class
End Namespace

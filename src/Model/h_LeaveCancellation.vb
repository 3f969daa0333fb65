' Holds one leave cancellation record as a plain data object with nine fields, filled either by
' the full constructor or one property at a time. Each field has an Overridable property that
' reads and writes it directly. Every property carries an AdDbColumnInfo attribute giving a
' DbType, a column name, sizes, a SqlTypes type and an SQL type name, so the column details sit on
' the properties and not in any method. No member checks or converts values, so rules such as date
' order are left to callers.
Imports System
Imports AdDataAccessComponent

Namespace Model
    '''<summary>
    ''' This object represents the properties and methods of a h_LeaveCancellation.
    '''</summary>
    Public Class h_LeaveCancellation


#Region "Class Member Declarations"
        ''' <summary>
        ''' The value fields are Nullable, so an unset or missing value stays Nothing (HasValue
        ''' False) instead of becoming 0 or a default date; Remarks is a String and is Nothing until
        ''' it is assigned.
        ''' </summary>
        Private _LeaveCancellationId As Nullable(Of Integer), _LeaveApplicationId As Nullable(Of Integer), _FromDate As Nullable(Of DateTime), _ToDate As Nullable(Of DateTime), _Remarks As String, _CreatedBy As Nullable(Of Integer), _CreatedOn As Nullable(Of DateTime), _LastModifiedBy As Nullable(Of Integer), _LastModifiedOn As Nullable(Of DateTime)
#End Region

        ''' <summary>
        ''' Leaves every field Nothing, so callers can fill the instance through the properties one
        ''' value at a time.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies the nine arguments into the fields unchecked, so any of them may be Nothing;
        ''' several parameters share a type, so swapping fromdate and todate, for example, still
        ''' compiles and silently stores the dates reversed.
        ''' </summary>
        Public Sub New(ByVal leavecancellationid As Nullable(Of Integer), ByVal leaveapplicationid As Nullable(Of Integer), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._LeaveCancellationId = leavecancellationid
            Me._LeaveApplicationId = leaveapplicationid
            Me._FromDate = fromdate
            Me._ToDate = todate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub


#Region "Class Property Declarations"

        ''' <summary>
        ''' Only this attribute passes True as its ninth, tenth, thirteenth and sixteenth arguments,
        ''' where the other eight properties pass False; the arguments are positional, so reordering
        ''' them changes their meaning.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "", "LeaveCancellationId", 0, 4, False, False, False, True, True, Nothing, GetType(Integer), True, _
  False, Nothing, True, _
  False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property LeaveCancellationId() As Nullable(Of Integer)
            Get
                Return Me._LeaveCancellationId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                Me._LeaveCancellationId = Value
            End Set
        End Property

        ''' <summary>
        ''' Only this attribute fills its seventeenth to nineteenth arguments, with True, the name
        ''' LeaveApplicationId and the name h_LeaveApplication; every other property passes False,
        ''' Nothing, Nothing there.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "", "LeaveApplicationId", 0, 4, False, False, False, False, False, Nothing, GetType(Integer), False, _
  False, Nothing, False, _
  True, "LeaveApplicationId", "h_LeaveApplication", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property LeaveApplicationId() As Nullable(Of Integer)
            Get
                Return Me._LeaveApplicationId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                Me._LeaveApplicationId = Value
            End Set
        End Property

        ''' <summary>
        ''' FromDate and ToDate are stored independently, and nothing here checks that FromDate is
        ''' on or before ToDate, so a reversed pair is kept exactly as given.
        ''' </summary>
        <AdDbColumnInfo(DbType.DateTime, "", "FromDate", 0, 8, False, False, False, False, False, Nothing, GetType(Date), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property FromDate() As Nullable(Of DateTime)
            Get
                Return Me._FromDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._FromDate = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType.DateTime, "", "ToDate", 0, 8, False, False, False, False, False, Nothing, GetType(Date), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return Me._ToDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._ToDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares size 255 and SQL type varchar, but the setter neither trims nor
        ''' checks length, so a longer string is held in memory unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType.String, "", "Remarks", 0, 255, False, False, True, False, False, Nothing, GetType(String), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set(ByVal Value As String)
                Me._Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' The class never fills CreatedBy or CreatedOn itself; whatever code saves a new record
        ''' must assign them.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "", "CreatedBy", 0, 4, False, False, True, False, False, Nothing, GetType(Integer), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Only this attribute passes True, 0 as its fourteenth and fifteenth arguments, where the
        ''' other properties pass False, Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType.DateTime, "", "CreatedOn", 0, 8, False, False, True, False, False, Nothing, GetType(Date), False, _
  True, 0, False, _
  False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' As with the Created pair, LastModifiedBy and LastModifiedOn are never updated
        ''' automatically, so each change to a record needs the caller to set both.
        ''' </summary>
        <AdDbColumnInfo(DbType.Int32, "", "LastModifiedBy", 0, 4, False, False, True, False, False, Nothing, GetType(Integer), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                Me._LastModifiedBy = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType.DateTime, "", "LastModifiedOn", 0, 8, False, False, True, False, False, Nothing, GetType(Date), False, _
  False, Nothing, False, _
  False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._LastModifiedOn = Value
            End Set
        End Property
#End Region

    End Class

End Namespace

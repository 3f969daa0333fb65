' Holds one event-log record as a plain data object with no logic of its own. Each of the eight
' column values lives in a private backing field behind an Overridable property. Each property
' carries an AdDbColumnInfoAttribute describing its database column by DbType, column name, size,
' SqlTypes type and SQL type name. Every field starts as Nothing, so an object can be filled one
' property at a time or all at once through the eight-argument constructor.
Imports System
Imports System.Data

Namespace Model
Public Class g_EventLog

#Region " Properties "

    ''' <summary>
    ''' Nullable so an unset id (HasValue False) can be told apart from a real one; it stays Nothing
    ''' until a caller or the constructor assigns it.
    ''' </summary>
    Private _EventLogId As Nullable(Of Integer) = Nothing
    ''' <summary>
    ''' Only this attribute sets the ninth, tenth, thirteenth and sixteenth arguments to True, which
    ''' sets the key column apart from the others in whatever code reads these attributes.
    ''' </summary>
    <AdDbColumnInfoAttribute((DbType.Int32), "", "EventLogId", 0, 4, False, False, False, _
        True, True, Nothing, GetType(Integer), True, False, Nothing, True, _
        False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property EventLogId() As Nullable(Of Integer)
        Get
            Return _EventLogId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EventLogId = value
        End Set
    End Property

    Private _ModuleId As Nullable(Of Integer) = Nothing
    ''' <summary>
    ''' Only this attribute sets the seventeenth argument to True and carries the names ModuleId and
    ''' a_Module in the next two positions.
    ''' </summary>
    <AdDbColumnInfoAttribute((DbType.Int32), "", "ModuleId", 0, 4, False, False, False, _
        False, False, Nothing, GetType(Integer), False, False, Nothing, False, _
        True, "ModuleId", "a_Module", 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property ModuleId() As Nullable(Of Integer)
        Get
            Return _ModuleId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ModuleId = value
        End Set
    End Property

    ''' <summary>
    ''' A Nullable Date, so a missing time stays Nothing rather than becoming Date.MinValue.
    ''' </summary>
    Private _TimeStamp As Nullable(Of Date) = Nothing
    <AdDbColumnInfoAttribute((DbType.DateTime), "", "TimeStamp", 0, 8, False, False, False, _
        False, False, Nothing, GetType(Date), False, False, Nothing, False, _
        False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
    Public Overridable Property TimeStamp() As Nullable(Of Date)
        Get
            Return _TimeStamp
        End Get
        Set(ByVal value As Nullable(Of Date))
            _TimeStamp = value
        End Set
    End Property

    ''' <summary>
    ''' String is a reference type, so Nothing marks a missing description without a Nullable
    ''' wrapper.
    ''' </summary>
    Private _EventDescription As String = Nothing
    ''' <summary>
    ''' The attribute declares size 4000 and type varchar, but the setter checks neither length nor
    ''' content, so an over-long value is only caught, if at all, by whatever code writes the row.
    ''' </summary>
    <AdDbColumnInfoAttribute((DbType.String), "", "EventDescription", 0, 4000, False, False, False, _
        False, False, Nothing, GetType(String), False, False, Nothing, False, _
        False, Nothing, Nothing, 255, 255, GetType(System.Data.SqlTypes.SqlString), "varchar")> _
    Public Overridable Property EventDescription() As String
        Get
            Return _EventDescription
        End Get
        Set(ByVal value As String)
            _EventDescription = value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of Integer) = Nothing
    ''' <summary>
    ''' CreatedBy, CreatedOn, ModifiedBy and ModifiedOn are the only columns whose attribute sets
    ''' the eighth argument to True.
    ''' </summary>
    <AdDbColumnInfoAttribute((DbType.Int32), "", "CreatedBy", 0, 4, False, False, True, _
        False, False, Nothing, GetType(Integer), False, False, Nothing, False, _
        False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of Date) = Nothing
    <AdDbColumnInfoAttribute((DbType.DateTime), "", "CreatedOn", 0, 8, False, False, True, _
        False, False, Nothing, GetType(Date), False, False, Nothing, False, _
        False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    Private _ModifiedBy As Nullable(Of Integer) = Nothing
    <AdDbColumnInfoAttribute((DbType.Int32), "", "ModifiedBy", 0, 4, False, False, True, _
        False, False, Nothing, GetType(Integer), False, False, Nothing, False, _
        False, Nothing, Nothing, 10, 255, GetType(System.Data.SqlTypes.SqlInt32), "int")> _
    Public Overridable Property ModifiedBy() As Nullable(Of Integer)
        Get
            Return _ModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ModifiedBy = value
        End Set
    End Property

    Private _ModifiedOn As Nullable(Of Date) = Nothing
    <AdDbColumnInfoAttribute((DbType.DateTime), "", "ModifiedOn", 0, 8, False, False, True, _
        False, False, Nothing, GetType(Date), False, False, Nothing, False, _
        False, Nothing, Nothing, 23, 3, GetType(System.Data.SqlTypes.SqlDateTime), "datetime")> _
    Public Overridable Property ModifiedOn() As Nullable(Of Date)
        Get
            Return _ModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _ModifiedOn = value
        End Set
    End Property

#End Region 

#Region "Constructors "

    ''' <summary>
    ''' Leaves every field Nothing, so the object can be filled property by property.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameters follow the column order of the properties above, and each may be Nothing.
    ''' </summary>
    Public Sub New(ByVal eventlogid As Nullable(Of Integer), _
    ByVal moduleid As Nullable(Of Integer), _
    ByVal timestamp As Nullable(Of Date), _
    ByVal eventdescription As String, _
    ByVal createdby As Nullable(Of Integer), _
    ByVal createdon As Nullable(Of Date), _
    ByVal modifiedby As Nullable(Of Integer), _
    ByVal modifiedon As Nullable(Of Date))

        ' The constructor writes the backing fields directly, so a derived class that overrides a
        ' property setter will not see these values pass through its override.
        Me._EventLogId = eventlogid
        Me._ModuleId = moduleid
        Me._TimeStamp = timestamp
        Me._EventDescription = eventdescription
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._ModifiedBy = modifiedby
        Me._ModifiedOn = modifiedon
    End Sub

#End Region

End Class
End Namespace

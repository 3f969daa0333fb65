' A plain data holder for one compensation type record: nine fields, each exposed through an
' overridable property that carries AdDbColumnInfoAttribute metadata naming its database column,
' type, size and nullability. Values arrive either through the nine-argument constructor or
' through the property setters, and are stored as given with no checks or conversion. The
' attributes are only read by code outside this class, so they describe the columns but do not
' change how the properties behave.
Imports Microsoft.VisualBasic
Imports System
Imports AdDataAccessComponent

Namespace Model

    Public Class p_CompensationType
        
        ''' <summary>
        ''' Nullable so the id can be absent; its property's attribute marks the column as an
        ''' identity, auto-increment primary key.
        ''' </summary>
        Private _CompensationTypeId As Nullable(Of Int32)
        Private _Code As String
        Private _Name As String
        Private _Remarks As String
        ''' <summary>
        ''' The attributes mark Code, Name and Status as not allowing database nulls, yet nothing
        ''' here stops these fields from staying Nothing, so a caller saving the object needs to set
        ''' them first.
        ''' </summary>
        Private _Status As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
        
        ''' <summary>
        ''' Leaves every field Nothing, so an object can be created empty and then filled through
        ''' the setters.
        ''' </summary>
        Public Sub New()
            
        End Sub
        
        ''' <summary>
        ''' Arguments are positional and follow field order; several share the type Nullable(Of
        ''' Int32), so swapping createdby and lastmodifiedby, for example, still compiles.
        ''' </summary>
        Public Sub New( _
                ByVal compensationtypeid As Nullable(Of Int32), _
                ByVal code As String, _
                ByVal name As String, _
                ByVal remarks As String, _
                ByVal status As Nullable(Of Int32), _
                ByVal createdby As Nullable(Of Int32), _
                ByVal createdon As Nullable(Of DateTime), _
                ByVal lastmodifiedby As Nullable(Of Int32), _
                ByVal lastmodifiedon As Nullable(Of DateTime))
            
            ' Each argument is stored as passed, with no validation or defaulting.
            _CompensationTypeId = compensationtypeid
            _Code = code
            _Name = name
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            
        End Sub
        
        ''' <summary>
        ''' Every property's attribute gives ColumnOrdinal 0, so ColumnName is what tells the
        ''' columns apart.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CompensationTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing,  _
             DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property CompensationTypeId() As Nullable(Of Int32)
            Get
                ' Returns the field unchanged; Overridable lets a subclass change this.
                Return _CompensationTypeId
            End Get
            Set
                ' IsReadOnly in the attribute is metadata only, and this setter still replaces the
                ' id.
                _CompensationTypeId = value
            End Set
        End Property
        
        ''' <summary>
        ''' The column is varchar of size 10, but the setter neither trims nor checks length, so a
        ''' longer code is kept here as is.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set
                ' Stores the value as given; an empty string and Nothing both pass.
                _Code = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as Code, but with a column size of 100.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set
                ' No length check against the 100-character column size.
                _Name = value
            End Set
        End Property
        
        ''' <summary>
        ''' Remarks is the only string property whose attribute allows database nulls, so Nothing is
        ''' a valid value for it.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set
                ' No check against the 255-character column size.
                _Remarks = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable in code, though the attribute marks the int column as not allowing nulls.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property Status() As Nullable(Of Int32)
            Get
                Return _Status
            End Get
            Set
                ' Any Int32 value or Nothing is accepted; the code defines no range of status
                ' values.
                _Status = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable, and its attribute allows database nulls, so an unset value is expected here.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set
                ' Stored without checks, like the other audit fields.
                _CreatedBy = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only attribute that declares a default value. The getter never applies it, so an
        ''' unset CreatedOn reads as Nothing.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                ' Returns exactly what was set, or Nothing if it was never assigned.
                Return _CreatedOn
            End Get
            Set
                ' Any DateTime is accepted; the attribute's precision of 23 and scale of 3 is not
                ' enforced here.
                _CreatedOn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Its attribute describes the same nullable int column as CreatedBy.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set
                ' Stored as given; the class does not update it when other properties change.
                _LastModifiedBy = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike CreatedOn, the attribute declares no default.
        ''' </summary>
        <  _
         AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing,  _
             DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set
                ' Stored as given; no timestamp is set automatically when the object is modified.
                _LastModifiedOn = value
            End Set
        End Property
        
    End Class
    
End Namespace

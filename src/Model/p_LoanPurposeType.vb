' Holds one row of loan purpose type data as plain in-memory state, with no database access of its
' own. Each private field backs an Overridable property, and each property carries an
' AdDbColumnInfoAttribute that records the matching column's name, type, size, nullability and key
' role. An object is filled either through the full constructor, in field order, or through the
' parameterless one followed by property setters. No member checks or changes values, so enforcing
' the recorded column rules falls to other code.
Imports Pelravia.Library.DataAccessComponent

Namespace Model
''' <summary>
''' Every setter stores its value unchanged. Properties whose attribute says AllowDbNull:=false
''' (LoanPurposeTypeId, LoanTypeId, Name, Status) can therefore still hold Nothing in memory.
''' </summary>
Public Class p_LoanPurposeType 
   #Region "Member Variables"
   ''' <summary>
   ''' Nullable so that an object not yet stored can carry no id, since its attribute marks the
   ''' column as an identity and auto-increment primary key.
   ''' </summary>
   Private _LoanPurposeTypeId As Nullable(Of Int32)
   ''' <summary>
   ''' Nullable in memory even though its attribute marks the column as a non-null foreign key.
   ''' </summary>
   Private _LoanTypeId As Nullable(Of Int32)
   Private _Code As String
   ''' <summary>
   ''' Its attribute records a varchar size of 10 for this column, but longer strings are accepted
   ''' here without truncation.
   ''' </summary>
   Private _Name As String
   Private _Remarks As String
   ''' <summary>
   ''' Kept as a bare integer; no code here gives meaning to particular status values.
   ''' </summary>
   Private _Status As Nullable(Of Int32)
   ''' <summary>
   ''' The four audit fields below stay Nothing unless a caller sets them; nothing in this class
   ''' stamps users or times.
   ''' </summary>
   Private _CreatedBy As Nullable(Of Int32)
   Private _CreatedOn As Nullable(Of DateTime)
   Private _LastModifiedBy As Nullable(Of Int32)
   Private _LastModifiedOn As Nullable(Of DateTime)
   #End Region
 
   #Region "Constructors"
   ''' <summary>
   ''' Leaves every field at Nothing. Callers that build objects this way must set the non-null
   ''' columns themselves.
   ''' </summary>
   Public Sub New()
   End Sub
	
   ''' <summary>
   ''' Parameters follow the field order exactly, so swapping two arguments of the same type
   ''' compiles silently. For example, status and createdby are both Nullable(Of Int32), and
   ''' swapping them would store each value in the other field. Passing Nothing as
   ''' loanpurposetypeid, with 3 as loantypeid, gives an object with no id and LoanTypeId = 3.
   ''' </summary>
   Public Sub New(ByVal loanpurposetypeid As Nullable(Of Int32), ByVal loantypeid As Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal remarks As String, ByVal status As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
      Me._LoanPurposeTypeId = loanpurposetypeid
      Me._LoanTypeId = loantypeid
      Me._Code = code
      Me._Name = name
      Me._Remarks = remarks
      Me._Status = status
      Me._CreatedBy = createdby
      Me._CreatedOn = createdon
      Me._LastModifiedBy = lastmodifiedby
      Me._LastModifiedOn = lastmodifiedon
   End Sub
   #End Region
   
   #Region "Public Properties"
   ''' <summary>
   ''' Describes an int column that is the identity, auto-increment and primary key, and is flagged
   ''' IsReadOnly. The setter below still accepts any value, so the read-only flag exists only as
   ''' attribute metadata.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanPurposeTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
   Public Overridable Property LoanPurposeTypeId() As Nullable(Of Int32)
      Get
         Return Me._LoanPurposeTypeId
      End Get
      Set(value As Nullable(Of Int32))
         ' Accepts Nothing as well as any integer, including values the database would assign
         ' itself.
         Me._LoanPurposeTypeId = value
      End Set
   End Property
    
   ''' <summary>
   ''' The attribute is the only link to the parent row: IsForeignKey with FkTableName p_LoanType
   ''' and FkColumnName LoanTypeId. This property does not load or check that row.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="LoanTypeId", FkTableName:="p_LoanType", NumericPrecision:=10, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
   Public Overridable Property LoanTypeId() As Nullable(Of Int32)
      Get
         Return Me._LoanTypeId
      End Get
      Set(value As Nullable(Of Int32))
         Me._LoanTypeId = value
      End Set
   End Property
    
   ''' <summary>
   ''' Nullable varchar column of size 10, so Nothing is a legal value here.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
   Public Overridable Property Code() As String
      Get
         Return Me._Code
      End Get
      Set(value As String)
         Me._Code = value
      End Set
   End Property
    
   ''' <summary>
   ''' Non-null varchar column of size 100. An empty string and Nothing are both stored as given.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
   Public Overridable Property Name() As String
      Get
         Return Me._Name
      End Get
      Set(value As String)
         Me._Name = value
      End Set
   End Property
    
   ''' <summary>
   ''' Optional varchar column of size 255, the widest text column in this class.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
   Public Overridable Property Remarks() As String
      Get
         Return Me._Remarks
      End Get
      Set(value As String)
         Me._Remarks = value
      End Set
   End Property
    
   ''' <summary>
   ''' Non-null int column with no default recorded, so a value is expected before storage.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
   Public Overridable Property Status() As Nullable(Of Int32)
      Get
         Return Me._Status
      End Get
      Set(value As Nullable(Of Int32))
         Me._Status = value
      End Set
   End Property
    
   ''' <summary>
   ''' Nullable int column. It has no foreign key flag, so nothing here ties it to another table.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
   Public Overridable Property CreatedBy() As Nullable(Of Int32)
      Get
         Return Me._CreatedBy
      End Get
      Set(value As Nullable(Of Int32))
         Me._CreatedBy = value
      End Set
   End Property
    
   ''' <summary>
   ''' The only property whose attribute sets HasDefaultValue to True, with DefaultValue:=0. It is
   ''' also a nullable datetime column.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
   Public Overridable Property CreatedOn() As Nullable(Of DateTime)
      Get
         Return Me._CreatedOn
      End Get
      Set(value As Nullable(Of DateTime))
         Me._CreatedOn = value
      End Set
   End Property
    
   ''' <summary>
   ''' Nullable int column, the counterpart of CreatedBy for the most recent change.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
   Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
      Get
         Return Me._LastModifiedBy
      End Get
      Set(value As Nullable(Of Int32))
         Me._LastModifiedBy = value
      End Set
   End Property
    
   ''' <summary>
   ''' Nullable datetime column with no recorded default, unlike CreatedOn.
   ''' </summary>
   <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3,  ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
   Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
      Get
         Return Me._LastModifiedOn
      End Get
      Set(value As Nullable(Of DateTime))
         ' Overridable, like every property here, so a subclass may replace this plain store with
         ' its own logic.
         Me._LastModifiedOn = value
      End Set
   End Property
    
   #End Region
	
End Class
End Namespace

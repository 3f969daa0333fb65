' Holds one record of other-security details in memory, with fourteen properties that each mirror
' one database column. Each property wraps a private backing field with a plain getter and setter.
' Each also carries an AdDbColumnInfoAttribute that records the column's name, database type,
' size, nullability and key role. A caller either uses the parameterless constructor and sets
' properties one at a time, or passes all fourteen values to the full constructor in the order the
' properties are declared. No member checks or converts a value, so the column rules written in
' the attributes are not enforced by this class itself.
Namespace Model
    
    ''' <summary>
    ''' Derives from AdEntity and adds only storage. Every property is Overridable, so a derived
    ''' type can replace any accessor while the column metadata stays declared here.
    ''' </summary>
    Public Class c_OtherSecurity
        Inherits AdEntity
        
        ''' <summary>
        ''' Stays Nothing until assigned, because the parameterless constructor sets no field. All
        ''' Nullable fields here behave the same way.
        ''' </summary>
        Private _OtherSecurityDetailsId As System.Nullable(Of Integer)
        
        Private _AccountId As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Strings are reference types, so Description, Remarks, InFavourOf and AuthorityName start
        ''' as Nothing rather than as an empty string when the parameterless constructor is used.
        ''' </summary>
        Private _Description As String
        
        ''' <summary>
        ''' Nullable Decimal lets an amount be absent, which matches AllowDbNull true on the Amount
        ''' column metadata.
        ''' </summary>
        Private _Amount As System.Nullable(Of Decimal)
        
        Private _ValidUpto As System.Nullable(Of DateTime)
        
        Private _CreatedBy As System.Nullable(Of Integer)
        
        Private _CreatedOn As System.Nullable(Of DateTime)
        
        Private _LastModifiedBy As System.Nullable(Of Integer)
        
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        
        Private _DeclarationDate As System.Nullable(Of DateTime)
        
        Private _SecurityTypeId As System.Nullable(Of Integer)
        
        Private _Remarks As String
        
        Private _InFavourOf As String
        
        Private _AuthorityName As String
        
        ''' <summary>
        ''' Leaves every field at its default, which is Nothing for all thirteen Nullable and String
        ''' fields alike.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into its field, in declaration order, with no checks. Several
        ''' parameters share a type: five are Nullable(Of Integer), four are Nullable(Of DateTime)
        ''' and four are String. Swapping two arguments of the same type therefore compiles without
        ''' error and stores the values in the wrong fields. Passing Nothing for any argument simply
        ''' leaves that field empty.
        ''' </summary>
        Public Sub New(ByVal othersecuritydetailsid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal description As String, ByVal amount As System.Nullable(Of Decimal), ByVal validupto As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal declarationdate As System.Nullable(Of DateTime), ByVal securitytypeid As System.Nullable(Of Integer), ByVal remarks As String, ByVal infavourof As String, ByVal authorityname As String)
            MyBase.New
            Me._OtherSecurityDetailsId = othersecuritydetailsid
            Me._AccountId = accountid
            Me._Description = description
            Me._Amount = amount
            Me._ValidUpto = validupto
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._DeclarationDate = declarationdate
            Me._SecurityTypeId = securitytypeid
            Me._Remarks = remarks
            Me._InFavourOf = infavourof
            Me._AuthorityName = authorityname
        End Sub
        
        ''' <summary>
        ''' The metadata marks this column as the primary key: an identity, auto-increment, non-null
        ''' int flagged read-only. The read-only flag lives only in the attribute, and the property
        ''' below keeps a public setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="OtherSecurityDetailsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property OtherSecurityDetailsId() As System.Nullable(Of Integer)
            Get
                Return Me._OtherSecurityDetailsId
            End Get
            Set
                ' Stores whatever key is given, including Nothing. Nothing here consults
                ' IsReadOnly or IsIdentity from the attribute above.
                Me._OtherSecurityDetailsId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Describes a non-null int foreign key to the AccountId column of table b_Account. The
        ''' Nullable property type can still hold Nothing, so a value has to be set before the row
        ''' can meet this column's non-null rule.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return Me._AccountId
            End Get
            Set
                Me._AccountId = value
            End Set
        End Property
        
        ''' <summary>
        ''' A non-null varchar of size 100, and the only string column here with AllowDbNull false.
        ''' The setter still accepts Nothing and strings of any length.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:=Nothing, ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Description() As String
            Get
                Return Me._Description
            End Get
            Set
                Me._Description = value
            End Set
        End Property
        
        ''' <summary>
        ''' Maps to a SQL money column: size 8, precision 19, provider type SqlMoney, DbType
        ''' Decimal.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[Decimal], ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>  _
        Public Overridable Property Amount() As System.Nullable(Of Decimal)
            Get
                Return Me._Amount
            End Get
            Set
                ' No rounding or range check is applied. A Decimal with more fractional digits
                ' than the money column keeps all of them while it lives in this object.
                Me._Amount = value
            End Set
        End Property
        
        ''' <summary>
        ''' ValidUpto, CreatedOn, LastModifiedOn and DeclarationDate share the same datetime
        ''' metadata: nullable, size 8, precision 23, scale 3, provider type SqlDateTime.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ValidUpto", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property ValidUpto() As System.Nullable(Of DateTime)
            Get
                Return Me._ValidUpto
            End Get
            Set
                Me._ValidUpto = value
            End Set
        End Property
        
        ''' <summary>
        ''' CreatedBy and LastModifiedBy are nullable ints with IsForeignKey false and FkTableName
        ''' Nothing, so the metadata names no table that they refer to.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set
                Me._CreatedBy = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing in this class sets CreatedOn or LastModifiedOn automatically. Whatever value the
        ''' caller assigns is the value held.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set
                Me._CreatedOn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with LastModifiedOn below. The class does not keep the two in step, so either one
        ''' can be set without the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set
                Me._LastModifiedBy = value
            End Set
        End Property
        
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set
                Me._LastModifiedOn = value
            End Set
        End Property
        
        ''' <summary>
        ''' DeclarationDate and ValidUpto are independent values. No member compares them or
        ''' requires one to precede the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DeclarationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property DeclarationDate() As System.Nullable(Of DateTime)
            Get
                Return Me._DeclarationDate
            End Get
            Set
                Me._DeclarationDate = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike AccountId, this int is declared without a foreign key, so FkColumnName and
        ''' FkTableName are both Nothing in its metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property SecurityTypeId() As System.Nullable(Of Integer)
            Get
                Return Me._SecurityTypeId
            End Get
            Set
                Me._SecurityTypeId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Remarks, InFavourOf and AuthorityName share identical metadata: a nullable varchar of
        ''' size 200, provider type SqlString.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set
                Me._Remarks = value
            End Set
        End Property
        
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:=Nothing, ColumnName:="InFavourOf", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property InFavourOf() As String
            Get
                Return Me._InFavourOf
            End Get
            Set
                Me._InFavourOf = value
            End Set
        End Property
        
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:=Nothing, ColumnName:="AuthorityName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property AuthorityName() As String
            Get
                Return Me._AuthorityName
            End Get
            Set
                ' Like every setter in this class, stores the value unchanged. There is no length
                ' check against the declared size of 200 and no trimming.
                Me._AuthorityName = value
            End Set
        End Property
    End Class
End Namespace

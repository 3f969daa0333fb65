' Holds the values of one row that ties a record in p_LoanCase to a record in p_Annex, together
' with a caption, a sequence number, remarks and who-and-when audit values. Each property is a
' plain backing field with a getter and setter, and each carries an AdDbColumnInfoAttribute
' describing the matching column: its name, database type, size, nullability and key or
' foreign-key role. Objects are filled either through the full constructor or property by property
' after the empty constructor. Nothing in the class reads or checks the attribute metadata itself.
#Region "Imports"

Imports Pelravia.Bank.Dalc

#End Region


Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a subclass may replace any getter or setter. The class
    ''' keeps no state beyond its ten backing fields.
    ''' </summary>
    Public Class p_LoanAnnex

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, so all nullable numbers and dates report HasValue = False
        ''' and both strings are Nothing until set.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Arguments map one-to-one, in order, onto the ten backing fields. Any of them may be
        ''' Nothing, including those whose columns are marked AllowDbNull False.
        ''' </summary>
        Public Sub New(ByVal loanannexid As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByVal annexid As System.Nullable(Of Integer), ByVal caption As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Writes go straight to the backing fields rather than through the properties, so
            ' setters overridden in a subclass are not run during construction.
            Me._LoanAnnexId = loanannexid
            Me._LoanCaseId = loancaseid
            Me._AnnexId = annexid
            Me._Caption = caption
            Me._SeqNo = seqno
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Nullable, so a new object can exist before the database has assigned its key.
        ''' </summary>
        Private _LoanAnnexId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Marked as primary key, identity, auto-increment and read-only, meaning the column value
        ''' comes from the database. The property setter still accepts any value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanAnnexId() As System.Nullable(Of Integer)
            Get
                Return _LoanAnnexId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LoanAnnexId = Value
            End Set
        End Property

        Private _LoanCaseId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Declared as a non-null foreign key to LoanCaseId in p_LoanCase. The setter enforces
        ''' neither rule, so a Nothing or unmatched id is held by the object as-is.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanCaseId", FkTableName:="p_LoanCase", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanCaseId() As System.Nullable(Of Integer)
            Get
                Return _LoanCaseId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LoanCaseId = Value
            End Set
        End Property

        Private _AnnexId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Follows the same pattern as LoanCaseId, pointing at AnnexId in p_Annex. Together the two
        ''' foreign keys make each row a link between one loan case and one annex.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AnnexId() As System.Nullable(Of Integer)
            Get
                Return _AnnexId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AnnexId = Value
            End Set
        End Property

        Private _Caption As String
        ''' <summary>
        ''' Declared as a nullable varchar of size 255. The setter does not trim or truncate, so a
        ''' 300-character caption is stored in the object unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Caption", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Caption() As String
            Get
                Return _Caption
            End Get
            Set(ByVal Value As String)
                _Caption = Value
            End Set
        End Property

        Private _SeqNo As System.Nullable(Of Integer)
        ''' <summary>
        ''' SeqNo is a non-null int column with no default, so a value must be supplied before the
        ''' row meets its declared constraints. Nothing in this class assigns or orders it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property SeqNo() As System.Nullable(Of Integer)
            Get
                Return _SeqNo
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _SeqNo = Value
            End Set
        End Property

        Private _Remarks As String
        ''' <summary>
        ''' Remarks shares Caption's column shape: a nullable varchar of size 255.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and LastModifiedBy hold integer ids in nullable columns. Unlike LoanCaseId and
        ''' AnnexId, they are not marked IsForeignKey.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Because this is a nullable DateTime, Nothing and a real date stay distinct. The class
        ''' itself never stamps the current time.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' CreatedOn is the only column in this class marked HasDefaultValue True. Both DateTime
        ''' columns carry precision 23 and scale 3 in their metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _LastModifiedBy As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' LastModifiedOn has the same datetime shape as CreatedOn but no default value, so it
        ''' stays Nothing unless a caller or the constructor sets it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Setting this value does not touch LastModifiedBy or any other field, so the
                ' caller must keep the two audit values in step.
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class

End Namespace

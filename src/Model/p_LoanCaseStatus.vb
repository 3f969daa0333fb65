' Holds one loan case status record as nullable fields, each exposed through an Overridable
' property tagged with AdDbColumnInfoAttribute. The attribute gives the column name, database
' type, size, nullability, and key or foreign-key links. Values come in through either constructor
' or the setters and go out through the getters unchanged. No member checks the attribute
' metadata, so the class accepts any value, including Nothing, and leaves every constraint to
' whatever code reads the attributes or to the database.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports AdDataAccessComponent


Namespace Model
    Public Class p_LoanCaseStatus

#Region "Variables Declaration"

        ''' <summary>
        ''' Backing field for the primary key. It stays Nothing until something assigns it, because
        ''' the column metadata marks it as identity and auto-increment.
        ''' </summary>
        Private _LoanCaseStatusId As System.Nullable(Of Int32)
        Private _LoanCaseFlowId As System.Nullable(Of Int32)
        Private _AppraisalId As System.Nullable(Of Int32)
        ''' <summary>
        ''' Declared nullable even though the column disallows nulls. Nothing here means the date
        ''' has not been set yet, not that a null is valid for storage.
        ''' </summary>
        Private _TransactionDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' No length limit is applied here. The 255-character size in the property's metadata is
        ''' descriptive only.
        ''' </summary>
        Private _Remarks As String
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Leaves every field Nothing, so a caller can fill the record property by property through
        ''' the setters.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes values positionally in field order. Five parameters are Nullable(Of Int32) and
        ''' three are Nullable(Of DateTime), so passing, for example, appraisalid and loancaseflowid
        ''' in swapped order still compiles and stores each id in the wrong field.
        ''' </summary>
        Public Sub New(loancasestatusid As System.Nullable(Of Int32), loancaseflowid As System.Nullable(Of Int32), appraisalid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), remarks As String, createdby As System.Nullable(Of Int32), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Int32), lastmodifiedon As System.Nullable(Of DateTime))
            _LoanCaseStatusId = loancasestatusid
            _LoanCaseFlowId = loancaseflowid
            _AppraisalId = appraisalid
            _TransactionDate = transactiondate
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Properties Declaration"


        ''' <summary>
        ''' Metadata marks this column as the primary key, identity, auto-increment and read-only.
        ''' The setter still writes the field without restriction, so any read-only handling depends
        ''' on code that consults IsReadOnly.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseStatusId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
        DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanCaseStatusId() As System.Nullable(Of Int32)
            Get
                Return Me._LoanCaseStatusId
            End Get
            Set(value As System.Nullable(Of Int32))
                Me._LoanCaseStatusId = value
            End Set
        End Property


        ''' <summary>
        ''' The only nullable foreign key. The metadata links it to the LoanCaseFlowId column of
        ''' p_LoanCaseFlow and allows a database null, so Nothing is a storable value here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseFlowId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanCaseFlowId", FkTableName:="p_LoanCaseFlow", _
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanCaseFlowId() As System.Nullable(Of Int32)
            Get
                Return Me._LoanCaseFlowId
            End Get
            Set(value As System.Nullable(Of Int32))
                Me._LoanCaseFlowId = value
            End Set
        End Property


        ''' <summary>
        ''' Foreign key to the AppraisalId column of p_Appraisal, with AllowDbNull False. Unlike
        ''' LoanCaseFlowId, a Nothing left here would not match the column's non-null rule if the
        ''' record were stored.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AppraisalId", FkTableName:="p_Appraisal", _
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AppraisalId() As System.Nullable(Of Int32)
            Get
                Return Me._AppraisalId
            End Get
            Set(value As System.Nullable(Of Int32))
                Me._AppraisalId = value
            End Set
        End Property


        ''' <summary>
        ''' A datetime column with precision 23 and scale 3, marked non-null. The property type is
        ''' still nullable, so an unset date reads back as Nothing rather than as a default
        ''' DateTime.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
            Get
                Return Me._TransactionDate
            End Get
            Set(value As System.Nullable(Of DateTime))
                Me._TransactionDate = value
            End Set
        End Property


        ''' <summary>
        ''' Mapped to a varchar column of size 255 that allows nulls. A Nothing value and an
        ''' assigned string are both passed through unchanged by the getter and setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set(value As String)
                Me._Remarks = value
            End Set
        End Property


        ''' <summary>
        ''' Audit column for the creating user. It is a plain int with no foreign-key metadata, so
        ''' nothing here ties the value to another table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return Me._CreatedBy
            End Get
            Set(value As System.Nullable(Of Int32))
                Me._CreatedBy = value
            End Set
        End Property


        ''' <summary>
        ''' Only this column's metadata sets HasDefaultValue True with a DefaultValue. The property
        ''' itself never applies that default, so an unset CreatedOn still reads back as Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(value As System.Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property


        ''' <summary>
        ''' Audit column for the last modifying user. Like CreatedBy, it is a nullable int with no
        ''' foreign-key link in its metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(value As System.Nullable(Of Int32))
                Me._LastModifiedBy = value
            End Set
        End Property


        ''' <summary>
        ''' Paired with LastModifiedBy as the last-change audit stamp. Neither setter updates the
        ''' other, so keeping the two consistent is up to the caller.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
        DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
        NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property


#End Region

    End Class
End Namespace

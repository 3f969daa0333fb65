' Holds one salary-detail record as twelve nullable values, each exposed through a property that
' carries column metadata for a database table. The values can be filled all at once through the
' full constructor, or one at a time through the property setters after the empty constructor. The
' class never checks or changes a value. The attributes on the properties describe each column's
' name, database type, key role, foreign-key target and nullability. Because every property is
' Overridable, a subclass can intercept reads and writes while keeping the same attribute
' metadata.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes

Namespace Model
 ''' <summary>
 ''' A plain data holder that no other code in this document relies on. Its state lives only in the
 ''' private fields below, and the properties read and write them directly.
 ''' </summary>
 Public Class s_SalaryDetail

#Region "Private Variables for the Properties"
    ''' <summary>
    ''' Each field is Nullable, so a value that was never set is Nothing (HasValue is False) rather
    ''' than zero or a default date. Callers must check HasValue before using .Value, or reading it
    ''' throws InvalidOperationException.
    ''' </summary>
    Private _SalaryDetailId As Nullable(Of Integer)
    Private _SalaryId As Nullable(Of Integer)
    Private _AllowanceDeductionID As Nullable(Of Integer)
    ''' <summary>
    ''' The amount is stored as Decimal, but the matching column is described as SQL money with
    ''' precision 19. Money keeps four decimal places, so 12.34567 set here has a fifth digit the
    ''' column type cannot keep.
    ''' </summary>
    Private _AllowanceDeductionamount As Nullable(Of Decimal)
    Private _LoanConfigurationId As Nullable(Of Integer)
    ''' <summary>
    ''' TaxAmount and OtherReliefTaxamt are independent values. Nothing here totals them or ties
    ''' them to AllowanceDeductionamount.
    ''' </summary>
    Private _TaxAmount As Nullable(Of Decimal)
    Private _OtherReliefTaxamt As Nullable(Of Decimal)
    ''' <summary>
    ''' Like the other foreign-key fields, this holds only the referenced row's id. No related
    ''' object is loaded or cached here.
    ''' </summary>
    Private _CoopertiveconfigurationID As Nullable(Of Integer)
    ''' <summary>
    ''' The four audit fields are plain values. No code in this class sets them automatically or
    ''' stamps the current user or time.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifyBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
#End Region

#Region "Public Constructors"

    ''' <summary>
    ''' Leaves all twelve fields as Nothing. Values then have to be set through the properties one
    ''' by one.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

     ''' <summary>
     ''' Parameters map one-to-one onto the fields in declaration order. Any may be Nothing, and no
     ''' range, foreign-key or date check is made.
     ''' </summary>
     Public Sub New(ByVal salarydetailid As Nullable(Of Integer), ByVal salaryid As Nullable(Of Integer), ByVal allowancedeductionid As Nullable(Of Integer), ByVal allowancedeductionamount As Nullable(Of Decimal), ByVal loanconfigurationid As Nullable(Of Integer), ByVal taxamount As Nullable(Of Decimal), ByVal otherrelieftaxamt As Nullable(Of Decimal), ByVal coopertiveconfigurationid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        
        ' Passing Nothing here gives an instance with no id. The property attribute still
        ' describes the column as non-null.
        Me._SalaryDetailId = salarydetailid
        Me._SalaryId = salaryid
        Me._AllowanceDeductionID = allowancedeductionid
        Me._AllowanceDeductionamount = allowancedeductionamount
        Me._LoanConfigurationId = loanconfigurationid
        Me._TaxAmount = taxamount
        Me._OtherReliefTaxamt = otherrelieftaxamt
        Me._CoopertiveconfigurationID = coopertiveconfigurationid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

     ''' <summary>
     ''' The column is described as primary key, identity, auto-increment and read-only with
     ''' AllowDbNull False. The property is still Nullable, so an instance can exist with no id at
     ''' all.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="SalaryDetailId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=True,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,IsReadOnly:=True,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property SalaryDetailId() As Nullable(Of Integer)
        Get
            Return Me._SalaryDetailId 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' The setter accepts any value, including one for a column the attribute marks
            ' read-only. Nothing here enforces that flag.
            Me._SalaryDetailId = value
        End Set
    End Property

     ''' <summary>
     ''' Points to the SalaryId column of s_Salary and allows a null value. Many detail rows can
     ''' carry the same SalaryId, since IsUnique is False.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="SalaryId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=True,FkTableName:="s_Salary",FkColumnName:="SalaryId",AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property SalaryId() As Nullable(Of Integer)
        Get
            Return Me._SalaryId 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._SalaryId = value
        End Set
    End Property

     ''' <summary>
     ''' Refers to s_AllowanceDeduction by AllowanceDeductionID. The column allows null, so a detail
     ''' row may carry no allowance or deduction reference.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="AllowanceDeductionID",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=True,FkTableName:="s_AllowanceDeduction",FkColumnName:="AllowanceDeductionID",AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property AllowanceDeductionID() As Nullable(Of Integer)
        Get
            Return Me._AllowanceDeductionID 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._AllowanceDeductionID = value
        End Set
    End Property

     ''' <summary>
     ''' Described as a money column of 8 bytes, matching SqlMoney as the provider-specific type,
     ''' while the property itself exposes Decimal.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="AllowanceDeductionamount",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
     Public Overridable Property AllowanceDeductionamount() As Nullable(Of Decimal)
        Get
            Return Me._AllowanceDeductionamount 
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            Me._AllowanceDeductionamount = value
        End Set
     End Property

     ''' <summary>
     ''' Refers to s_LoanConfiguration. The FkColumnName is written exactly as given in the
     ''' attribute, which differs in letter case from this property's name.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="LoanConfigurationId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=True,FkTableName:="s_LoanConfiguration",FkColumnName:="loanconfigurationId",AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property LoanConfigurationId() As Nullable(Of Integer)
        Get
            Return Me._LoanConfigurationId 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LoanConfigurationId = value
        End Set
    End Property

     ''' <summary>
     ''' Same money metadata as AllowanceDeductionamount. A null value and a value of zero are
     ''' distinct states here.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="TaxAmount",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
     Public Overridable Property TaxAmount() As Nullable(Of Decimal)
        Get
            Return Me._TaxAmount 
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            Me._TaxAmount = value
        End Set
     End Property

     ''' <summary>
     ''' Also a nullable money column. The class stores it unchanged alongside TaxAmount without
     ''' relating the two.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="OtherReliefTaxamt",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
     Public Overridable Property OtherReliefTaxamt() As Nullable(Of Decimal)
        Get
            Return Me._OtherReliefTaxamt 
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            Me._OtherReliefTaxamt = value
        End Set
     End Property

     ''' <summary>
     ''' Refers to s_CooperativeConfiguration. Both the column name and the property keep the
     ''' spelling CoopertiveconfigurationID exactly as written in the attribute.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="CoopertiveconfigurationID",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=True,FkTableName:="s_CooperativeConfiguration",FkColumnName:="CoopertiveconfigurationID",AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property CoopertiveconfigurationID() As Nullable(Of Integer)
        Get
            Return Me._CoopertiveconfigurationID 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._CoopertiveconfigurationID = value
        End Set
    End Property

     ''' <summary>
     ''' Described as a plain int column, not a foreign key, so no referenced table is named for
     ''' CreatedBy.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="CreatedBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return Me._CreatedBy 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

     ''' <summary>
     ''' Described as SQL datetime, 8 bytes, with NumericScale 3 for its fractional seconds. A .NET
     ''' Date has a wider range and finer precision than that column type.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="CreatedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
     Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return Me._CreatedOn 
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._CreatedOn = value
        End Set
     End Property

     ''' <summary>
     ''' A plain nullable int like CreatedBy. It has no foreign-key metadata.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="LastModifyBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Return Me._LastModifyBy 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LastModifyBy = value
        End Set
    End Property

     ''' <summary>
     ''' Same datetime metadata as CreatedOn. The two dates are independent: no ordering between
     ''' them is checked or kept.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="LastModifiedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
     Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return Me._LastModifiedOn 
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._LastModifiedOn = value
        End Set
     End Property

#End Region

 End Class
End Namespace

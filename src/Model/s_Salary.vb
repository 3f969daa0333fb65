Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes

Namespace Model
 ''' <summary>
 ''' One payroll salary of an employee (table s_Salary), the head of its s_SalaryDetail lines,
 ''' mapped to a database row through the AdDbColumnInfoAttribute on each property. Every field is
 ''' Nullable, so an unset value reads as Nothing and not as 0 or a default date.
 ''' </summary>
 Public Class s_Salary

#Region "Private Variables for the Properties"
    Private _SalaryId As Nullable(Of Integer)
    Private _SalaryDate As Nullable(Of Date)
    Private _NetPay As Nullable(Of Decimal)
    Private _EmployeeId As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifyBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)
    Private _TaxAmount As Nullable(Of Decimal)
#End Region

#Region "Public Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, including the key, until properties are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

     ''' <summary>
     ''' Arguments are positional, in the order of the field list.
     ''' </summary>
     Public Sub New(ByVal salaryid As Nullable(Of Integer), ByVal salarydate As Nullable(Of Date), ByVal netpay As Nullable(Of Decimal), ByVal employeeid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date), ByVal taxamount As Nullable(Of Decimal))
        Me._SalaryId = salaryid
        Me._SalaryDate = salarydate
        Me._NetPay = netpay
        Me._EmployeeId = employeeid
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
        Me._TaxAmount = taxamount
    End Sub

#End Region

#Region "Public Properties"

     ''' <summary>
     ''' Marked as primary key, identity, auto-increment and read-only, so the database assigns this
     ''' value; Insert returns it.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="SalaryId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=True,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,IsReadOnly:=True,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property SalaryId() As Nullable(Of Integer)
        Get
            Return Me._SalaryId 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._SalaryId = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="SalaryDate",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
    Public Overridable Property SalaryDate() As Nullable(Of Date)
        Get
            Return Me._SalaryDate 
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._SalaryDate = value
        End Set
    End Property

     ''' <summary>
     ''' Stored as a SQL Server money column, which keeps four decimal places.
     ''' </summary>
     <AdDbColumnInfoAttribute( ColumnName:="NetPay",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
    Public Overridable Property NetPay() As Nullable(Of Decimal)
        Get
            Return Me._NetPay 
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            Me._NetPay = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="EmployeeId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property EmployeeId() As Nullable(Of Integer)
        Get
            Return Me._EmployeeId 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._EmployeeId = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="CreatedBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return Me._CreatedBy 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="CreatedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return Me._CreatedOn 
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._CreatedOn = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="LastModifyBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
    Public Overridable Property LastModifyBy() As Nullable(Of Integer)
        Get
            Return Me._LastModifyBy 
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LastModifyBy = value
        End Set
    End Property

     <AdDbColumnInfoAttribute( ColumnName:="LastModifiedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return Me._LastModifiedOn 
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._LastModifiedOn = value
        End Set
    End Property

     ''' <summary>
     ''' Also a money column, with the same four-place limit as NetPay.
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

#End Region

 End Class
End Namespace

' Holds one row of the LCApplication table as an in-memory object. Each column has a private
' backing field and an Overridable property that reads or writes that field directly, with no
' checks, trimming or conversion. Each property carries an AdDbColumnInfoAttribute that declares
' the column's name, database type, size, nullability and key flags as metadata. Nothing in this
' class reads those attributes, so the class does not enforce them. An object is built either
' empty, through the parameterless constructor and then filled property by property, or in one
' step through the 34-argument constructor. Instances share no state, and no call order is
' required.
Imports System.Data
Imports Pelravia.Dalc
Imports Pelravia.Bank.Model

Namespace Model
''' <summary>
''' This class is used to represent row of the <b>LCApplication</b> table.<br/>
''' 
''' </summary>
Public Class LCApplication
    Inherits AdEntity
    ''' <summary>
    ''' Leaves every backing field at its default. Each String property returns Nothing and each
    ''' Nullable property has HasValue = False until it is set. That includes fields whose attribute
    ''' declares AllowDbNull:=False, such as LCReferenceNo, Amount and CreatedOn. VB implicitly
    ''' calls the parameterless AdEntity constructor before this empty body runs.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies its 34 arguments by position into the backing fields. It assigns the fields rather
    ''' than calling the property setters, so an override of any Overridable setter in a derived
    ''' class does not run during construction. Several neighbouring parameters share a type: the
    ''' three address lines of each party, the two names, CreatedBy and LastModifyBy. A call that
    ''' swaps two of them still compiles and silently stores the values under the wrong columns. No
    ''' argument is validated, defaulted or trimmed.
    ''' </summary>
    Public Sub New(ByVal lcapplicationid As System.Nullable(Of Int32), ByVal lcreferenceno As String, ByVal applicantname As String, ByVal applicantaddrline1 As String, ByVal applicantaddrline2 As String, ByVal applicantaddrline3 As String, ByVal beneficiaryname As String, ByVal beneficiaryaddrline1 As String, ByVal beneficiaryaddrline2 As String, ByVal beneficiaryaddrline3 As String, ByVal amount As System.Nullable(Of Decimal), ByVal specification As String, ByVal unitprice As System.Nullable(Of Decimal), ByVal quantity As System.Nullable(Of Int32), ByVal lcexpirydate As System.Nullable(Of DateTime), ByVal lcperiod As System.Nullable(Of Int32), ByVal deliverydate As System.Nullable(Of DateTime), ByVal dispatchfor As String, ByVal dispatchon As System.Nullable(Of DateTime), ByVal consignee As String, ByVal ultimateconsignee As String, ByVal confirmationcharges As System.Nullable(Of Decimal), ByVal remarks As String, ByVal passflag As System.Nullable(Of Boolean), ByVal authorizedby As System.Nullable(Of Int32), ByVal enteredby As System.Nullable(Of Int32), ByVal lcclose As System.Nullable(Of Boolean), ByVal lcclosingdate As System.Nullable(Of DateTime), ByVal lcdate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal lctypeid As System.Nullable(Of Int32))
        ' The identity key is stored exactly as passed. A caller building an object for a row that
        ' has no key yet can pass Nothing, which leaves HasValue False.
        Me._LCApplicationId = lcapplicationid
        Me._LCReferenceNo = lcreferenceno
        ' Applicant and beneficiary values are stored independently. Passing the same string for
        ' both names, or Nothing for either, is accepted without complaint.
        Me._ApplicantName = applicantname
        Me._ApplicantAddrLine1 = applicantaddrline1
        Me._ApplicantAddrLine2 = applicantaddrline2
        Me._ApplicantAddrLine3 = applicantaddrline3
        Me._BeneficiaryName = beneficiaryname
        Me._BeneficiaryAddrLine1 = beneficiaryaddrline1
        Me._BeneficiaryAddrLine2 = beneficiaryaddrline2
        Me._BeneficiaryAddrLine3 = beneficiaryaddrline3
        ' Amount is stored as given and is not derived from unitprice and quantity. For example,
        ' passing amount 500, unitprice 2.50 and quantity 4 keeps 500, not 10, and nothing here
        ' compares the two figures.
        Me._Amount = amount
        Me._Specification = specification
        Me._UnitPrice = unitprice
        Me._Quantity = quantity
        ' The dates are stored without any ordering check. An lcexpirydate earlier than lcdate, or
        ' a deliverydate after lcexpirydate, is kept unchanged, and lcperiod is not worked out
        ' from them.
        Me._LCExpiryDate = lcexpirydate
        Me._LCPeriod = lcperiod
        Me._DeliveryDate = deliverydate
        Me._DispatchFor = dispatchfor
        Me._DispatchOn = dispatchon
        Me._Consignee = consignee
        Me._UltimateConsignee = ultimateconsignee
        Me._ConfirmationCharges = confirmationcharges
        Me._Remarks = remarks
        ' PassFlag and LCClose are Nullable(Of Boolean), so each argument can be True, False or
        ' Nothing. The three states stay distinct in the fields.
        Me._PassFlag = passflag
        Me._AuthorizedBy = authorizedby
        Me._EnteredBy = enteredby
        Me._LCClose = lcclose
        Me._LCClosingDate = lcclosingdate
        Me._LCDate = lcdate
        ' Audit values such as createdby, createdon, lastmodifyby and lastmodifiedon are taken
        ' from the caller. The constructor does not fill in the current time or user when they are
        ' Nothing.
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
        ' The last parameter, lctypeid, lands in _LcTypeId. The property that exposes it is
        ' LcTypeId, with a lower-case c, matching the declared column name.
        Me._LcTypeId = lctypeid
    End Sub
    ''' <summary>
    ''' Backing store for the primary key. Its attribute declares the column as identity,
    ''' auto-increment, primary key and read-only, with AllowDbNull:=False. The public setter below
    ''' still assigns any value, including Nothing. A freshly created object therefore has no key
    ''' until something sets it.
    ''' </summary>
    Private _LCApplicationId As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCApplicationId</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LCApplicationId() As System.Nullable(Of Int32)
        Get
            ' Returns the Nullable as stored. Reading .Value on an object whose key was never set
            ' throws InvalidOperationException, so callers that need the number should test
            ' HasValue first.
            Return Me._LCApplicationId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Overwrites any existing key without a check. For example, assigning 7 to an object
            ' that holds 5 simply replaces 5 with 7, whatever the read-only flag in the attribute
            ' says.
            Me._LCApplicationId = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null varchar of size 100. The field itself takes a string of any length,
    ''' so a 120-character reference is kept whole here, and Nothing is accepted even though the
    ''' column is declared non-null.
    ''' </summary>
    Private _LCReferenceNo As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCReferenceNo</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="LCReferenceNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property LCReferenceNo() As String
        Get
            ' Returns the stored reference unchanged, or Nothing if it was never set. No
            ' empty-string substitution takes place.
            Return Me._LCReferenceNo
        End Get
        Set(ByVal value As String)
            Me._LCReferenceNo = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null varchar of size 250, the same size as BeneficiaryName. The two name
    ''' fields are independent and are never compared with each other.
    ''' </summary>
    Private _ApplicantName As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.ApplicantName</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantName", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property ApplicantName() As String
        Get
            Return Me._ApplicantName
        End Get
        Set(ByVal value As String)
            Me._ApplicantName = value
        End Set
    End Property
    Private _ApplicantAddrLine1 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.ApplicantAddrLine1</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property ApplicantAddrLine1() As String
        Get
            Return Me._ApplicantAddrLine1
        End Get
        Set(ByVal value As String)
            Me._ApplicantAddrLine1 = value
        End Set
    End Property
    Private _ApplicantAddrLine2 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.ApplicantAddrLine2</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property ApplicantAddrLine2() As String
        Get
            Return Me._ApplicantAddrLine2
        End Get
        Set(ByVal value As String)
            Me._ApplicantAddrLine2 = value
        End Set
    End Property
    Private _ApplicantAddrLine3 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.ApplicantAddrLine3</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ApplicantAddrLine3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property ApplicantAddrLine3() As String
        Get
            Return Me._ApplicantAddrLine3
        End Get
        Set(ByVal value As String)
            Me._ApplicantAddrLine3 = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null varchar of size 250, mirroring ApplicantName. The getter and setter
    ''' pass the value through untouched.
    ''' </summary>
    Private _BeneficiaryName As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.BeneficiaryName</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryName", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property BeneficiaryName() As String
        Get
            Return Me._BeneficiaryName
        End Get
        Set(ByVal value As String)
            Me._BeneficiaryName = value
        End Set
    End Property
    ''' <summary>
    ''' First beneficiary address line, declared non-null with size 100. This follows the same
    ''' pattern as the applicant's first line: required in metadata, unchecked in code.
    ''' </summary>
    Private _BeneficiaryAddrLine1 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.BeneficiaryAddrLine1</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property BeneficiaryAddrLine1() As String
        Get
            Return Me._BeneficiaryAddrLine1
        End Get
        Set(ByVal value As String)
            Me._BeneficiaryAddrLine1 = value
        End Set
    End Property
    Private _BeneficiaryAddrLine2 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.BeneficiaryAddrLine2</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property BeneficiaryAddrLine2() As String
        Get
            Return Me._BeneficiaryAddrLine2
        End Get
        Set(ByVal value As String)
            Me._BeneficiaryAddrLine2 = value
        End Set
    End Property
    Private _BeneficiaryAddrLine3 As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.BeneficiaryAddrLine3</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BeneficiaryAddrLine3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property BeneficiaryAddrLine3() As String
        Get
            Return Me._BeneficiaryAddrLine3
        End Get
        Set(ByVal value As String)
            Me._BeneficiaryAddrLine3 = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null money column, with SqlMoney as the provider type. SqlMoney covers a
    ''' much narrower range than Decimal, so a Decimal beyond that range is still accepted by this
    ''' field. The value is never computed from UnitPrice and Quantity.
    ''' </summary>
    Private _Amount As System.Nullable(Of Decimal)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.Amount</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property Amount() As System.Nullable(Of Decimal)
        Get
            ' Returns the stored amount. HasValue is False on an object built with the
            ' parameterless constructor until Amount is assigned.
            Return Me._Amount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._Amount = value
        End Set
    End Property
    ''' <summary>
    ''' Optional varchar of size 150. Longer text is kept whole in the field, because the size is
    ''' only declared in the attribute.
    ''' </summary>
    Private _Specification As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.Specification</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Specification", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Specification() As String
        Get
            Return Me._Specification
        End Get
        Set(ByVal value As String)
            Me._Specification = value
        End Set
    End Property
    ''' <summary>
    ''' Optional money column. Setting UnitPrice does not change Amount or Quantity. For example,
    ''' changing UnitPrice from 2.50 to 3.00 leaves an Amount of 10 as it was.
    ''' </summary>
    Private _UnitPrice As System.Nullable(Of Decimal)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.UnitPrice</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UnitPrice", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property UnitPrice() As System.Nullable(Of Decimal)
        Get
            Return Me._UnitPrice
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._UnitPrice = value
        End Set
    End Property
    ''' <summary>
    ''' Optional int column. Zero and negative quantities are stored as given, since the setter has
    ''' no range check.
    ''' </summary>
    Private _Quantity As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.Quantity</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property Quantity() As System.Nullable(Of Int32)
        Get
            Return Me._Quantity
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._Quantity = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null datetime with SqlDateTime as the provider type. SqlDateTime covers a
    ''' narrower range than DateTime, and DateTime.MinValue, for example, lies outside it. This
    ''' field accepts any DateTime, and nothing here compares it with LCDate.
    ''' </summary>
    Private _LCExpiryDate As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCExpiryDate</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCExpiryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LCExpiryDate() As System.Nullable(Of DateTime)
        Get
            Return Me._LCExpiryDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LCExpiryDate = value
        End Set
    End Property
    ''' <summary>
    ''' Optional int column, stored independently of the dates. For example, setting LCPeriod to 90
    ''' does not move LCExpiryDate, and changing LCExpiryDate does not update LCPeriod.
    ''' </summary>
    Private _LCPeriod As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCPeriod</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LCPeriod() As System.Nullable(Of Int32)
        Get
            ' Returns the period as stored, or an empty Nullable if it was never set.
            Return Me._LCPeriod
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._LCPeriod = value
        End Set
    End Property
    ''' <summary>
    ''' Optional datetime column. It is not required to fall before LCExpiryDate or after
    ''' DispatchOn.
    ''' </summary>
    Private _DeliveryDate As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.DeliveryDate</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DeliveryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property DeliveryDate() As System.Nullable(Of DateTime)
        Get
            Return Me._DeliveryDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._DeliveryDate = value
        End Set
    End Property
    ''' <summary>
    ''' Optional varchar of size 100. It is paired in the constructor with DispatchOn, but the two
    ''' are stored separately, so either can be set without the other.
    ''' </summary>
    Private _DispatchFor As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.DispatchFor</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="DispatchFor", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property DispatchFor() As String
        Get
            Return Me._DispatchFor
        End Get
        Set(ByVal value As String)
            Me._DispatchFor = value
        End Set
    End Property
    ''' <summary>
    ''' Optional datetime column. An empty Nullable means the value was never given.
    ''' </summary>
    Private _DispatchOn As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.DispatchOn</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DispatchOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property DispatchOn() As System.Nullable(Of DateTime)
        Get
            Return Me._DispatchOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._DispatchOn = value
        End Set
    End Property
    ''' <summary>
    ''' Optional varchar of size 250. Consignee and UltimateConsignee are separate fields, and
    ''' setting one never fills the other.
    ''' </summary>
    Private _Consignee As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.Consignee</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Consignee", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Consignee() As String
        Get
            Return Me._Consignee
        End Get
        Set(ByVal value As String)
            Me._Consignee = value
        End Set
    End Property
    ''' <summary>
    ''' Optional varchar of size 250, with the same declaration as Consignee.
    ''' </summary>
    Private _UltimateConsignee As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.UltimateConsignee</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="UltimateConsignee", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property UltimateConsignee() As String
        Get
            Return Me._UltimateConsignee
        End Get
        Set(ByVal value As String)
            Me._UltimateConsignee = value
        End Set
    End Property
    ''' <summary>
    ''' Optional money column. It is kept apart from Amount, so a charge of 25 on an Amount of 500
    ''' leaves Amount at 500.
    ''' </summary>
    Private _ConfirmationCharges As System.Nullable(Of Decimal)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.ConfirmationCharges</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ConfirmationCharges", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property ConfirmationCharges() As System.Nullable(Of Decimal)
        Get
            ' Returns the charges as stored. An unset value comes back with HasValue False rather
            ' than zero.
            Return Me._ConfirmationCharges
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._ConfirmationCharges = value
        End Set
    End Property
    ''' <summary>
    ''' Optional varchar of size 250 for free text. Longer text is not cut here.
    ''' </summary>
    Private _Remarks As String
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.Remarks</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null bit column, but held as Nullable(Of Boolean). The property can
    ''' therefore carry True, False or no value. A caller that treats no value as False must do so
    ''' itself, because the getter returns the empty Nullable unchanged.
    ''' </summary>
    Private _PassFlag As System.Nullable(Of Boolean)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.PassFlag</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
Public Overridable Property PassFlag() As System.Nullable(Of Boolean)
        Get
            ' Callers reading this flag should use GetValueOrDefault or test HasValue. Calling
            ' .Value on an unset flag throws InvalidOperationException.
            Return Me._PassFlag
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._PassFlag = value
        End Set
    End Property
    ''' <summary>
    ''' Optional int column. It is not declared as a foreign key (IsForeignKey:=False), and nothing
    ''' in the class relates it to EnteredBy or PassFlag.
    ''' </summary>
    Private _AuthorizedBy As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.AuthorizedBy</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AuthorizedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AuthorizedBy() As System.Nullable(Of Int32)
        Get
            Return Me._AuthorizedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._AuthorizedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null int column, unlike AuthorizedBy, which allows null. The same number
    ''' may appear in both fields, since no comparison is made.
    ''' </summary>
    Private _EnteredBy As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.EnteredBy</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property EnteredBy() As System.Nullable(Of Int32)
        Get
            Return Me._EnteredBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._EnteredBy = value
        End Set
    End Property
    ''' <summary>
    ''' Optional bit column held as Nullable(Of Boolean). It is set independently of LCClosingDate,
    ''' so assigning True here leaves LCClosingDate unset unless the caller also assigns it.
    ''' </summary>
    Private _LCClose As System.Nullable(Of Boolean)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCClose</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="LCClose", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
Public Overridable Property LCClose() As System.Nullable(Of Boolean)
        Get
            ' Returns True, False or an empty Nullable exactly as last assigned.
            Return Me._LCClose
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._LCClose = value
        End Set
    End Property
    ''' <summary>
    ''' Optional datetime column. It may be set while LCClose is False or empty, because the two are
    ''' never checked against each other.
    ''' </summary>
    Private _LCClosingDate As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCClosingDate</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCClosingDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LCClosingDate() As System.Nullable(Of DateTime)
        Get
            Return Me._LCClosingDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LCClosingDate = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null datetime column. It is the only date besides LCExpiryDate and
    ''' CreatedOn that is declared required. The field still accepts Nothing.
    ''' </summary>
    Private _LCDate As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LCDate</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LCDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LCDate() As System.Nullable(Of DateTime)
        Get
            Return Me._LCDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LCDate = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null int column. Neither constructor fills it automatically, so the caller
    ''' must supply it.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.CreatedBy</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a non-null datetime column. It is not stamped with the current time by this
    ''' class, so an object built empty has no creation time until one is assigned.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.CreatedOn</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Optional int column. Changing other properties does not update it, so it reflects only what
    ''' the caller last assigned.
    ''' </summary>
    Private _LastModifyBy As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LastModifyBy</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
        Get
            Return Me._LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._LastModifyBy = value
        End Set
    End Property
    ''' <summary>
    ''' Optional datetime column. Like LastModifyBy, it is never refreshed when other setters run.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LastModifiedOn</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            ' Returns the stored timestamp, or an empty Nullable when no modification time was
            ' assigned.
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Optional int column. Its attribute sets IsForeignKey:=False with no FkTableName, so no table
    ''' relation is declared for it here. Any integer, or Nothing, is stored as given.
    ''' </summary>
    Private _LcTypeId As System.Nullable(Of Int32)
    ''' <Summary>
    ''' Represent the property which maps to <b>LCApplication.LcTypeId</b> database column.
    ''' </Summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LcTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LcTypeId() As System.Nullable(Of Int32)
        Get
            Return Me._LcTypeId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Stores the value without looking it up. An id that matches no known type is kept
            ' just as readily as a valid one.
            Me._LcTypeId = value
        End Set
    End Property
End Class
End Namespace

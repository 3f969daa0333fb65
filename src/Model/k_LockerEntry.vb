' Holds one locker entry as a plain data object. Each of the thirteen properties reads and writes
' its own private field with no checks, and the constructor can fill all of them at once. Nullable
' value types let an unset field stay Nothing instead of becoming zero, False or a default date.
Namespace Model


#Region "k_LockerEntry Class"
	''' <summary>
	''' This object represents the properties and methods of a k_LockerEntry.
	''' </summary>
	Public Class k_LockerEntry

	' + <-- Marker for CodeSmith: Do not remove this comment if you want to be able to re-run CodeSmith and modify this file
#Region "k_LockerEntry Member Variables"
	''' <summary>
	''' Nullable fields keep absent values as Nothing, so an entry with no key yet can be told apart
	''' from one whose key is 0.
	''' </summary>
	Private _LockerEntryId as Integer?
	Private _orgElementId as Integer?
	Private _LockerTypeId as Integer?
	''' <summary>
	''' String fields stay Nothing until set, and no empty-string default is applied.
	''' </summary>
	Private _LockerNumber as String
	Private _NumberOfKey as Integer?
	Private _KeyNumber as String
	''' <summary>
	''' Decimal? keeps fees as exact decimal values and lets a missing fee stay Nothing rather than
	''' 0.
	''' </summary>
	Private _Fees as Decimal?
	Private _Location as String
	''' <summary>
	''' The field has three states: True, False, or Nothing when not set.
	''' </summary>
	Private _StatusOfLocker as Boolean?
	Private _CreatedBy As Integer?
    Private _CreatedOn As DateTime?
    Private _LastModifyBy As Integer?
    Private _LastModifiedOn As DateTime?
#End Region

#Region "k_LockerEntry Constructors"
		''' <summary>
		''' Leaves every field Nothing so the properties can be filled one by one.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are copied positionally into the fields in declaration order. Several
		''' neighbouring parameters share the type Integer?, so arguments passed in the wrong order
		''' still compile.
		''' </summary>
		Public Sub New(lockerentryid As Integer?, orgelementid As Integer?, lockertypeid As Integer?, lockernumber As String, numberofkey As Integer?, keynumber As String, fees As Decimal?, location As String, statusoflocker As Boolean?, createdby As Integer?, createdon As DateTime?, lastmodifyby As Integer?, lastmodifiedon As DateTime?)
			Me._LockerEntryId = lockerentryid
			Me._orgElementId = orgelementid
			Me._LockerTypeId = lockertypeid
			Me._LockerNumber = lockernumber 
			Me._NumberOfKey = numberofkey
			Me._KeyNumber = keynumber 
			Me._Fees = fees
			Me._Location = location 
			Me._StatusOfLocker = statusoflocker
			Me._CreatedBy = createdby 
			Me._CreatedOn = createdon 
			Me._LastModifyBy = lastmodifyby 
			Me._LastModifiedOn = lastmodifiedon 
		End Sub

#End Region

#Region "Public Properties"
        ''' <summary>
        ''' Every property is Overridable, which lets a subclass replace any accessor, while the
        ''' base accessors only pass the backing field through.
        ''' </summary>
        Public Overridable Property LockerEntryId() As Integer?
            Get
                Return _LockerEntryId
            End Get
            Set(ByVal Value As Integer?)
                _LockerEntryId = Value
            End Set
        End Property

        Public Overridable Property orgElementId() As Integer?
            Get
                Return _orgElementId
            End Get
            Set(ByVal Value As Integer?)
                _orgElementId = Value
            End Set
        End Property
        Public Overridable Property LockerTypeId() As Integer?
            Get
                Return _LockerTypeId
            End Get
            Set(ByVal Value As Integer?)
                _LockerTypeId = Value
            End Set
        End Property
        Public Overridable Property LockerNumber() As String
            Get
                Return _LockerNumber
            End Get
            Set(ByVal Value As String)
                _LockerNumber = Value
            End Set
        End Property
        Public Overridable Property NumberOfKey() As Integer?
            Get
                Return _NumberOfKey
            End Get
            Set(ByVal Value As Integer?)
                _NumberOfKey = Value
            End Set
        End Property
        Public Overridable Property KeyNumber() As String
            Get
                Return _KeyNumber
            End Get
            Set(ByVal Value As String)
                _KeyNumber = Value
            End Set
        End Property
        Public Overridable Property Fees() As Decimal?
            Get
                Return _Fees
            End Get
            Set(ByVal Value As Decimal?)
                _Fees = Value
            End Set
        End Property
        Public Overridable Property Location() As String
            Get
                Return _Location
            End Get
            Set(ByVal Value As String)
                _Location = Value
            End Set
        End Property
        Public Overridable Property StatusOfLocker() As Boolean?
            Get
                Return _StatusOfLocker
            End Get
            Set(ByVal Value As Boolean?)
                _StatusOfLocker = Value
            End Set
        End Property
        ''' <summary>
        ''' The audit fields are set only by whoever fills the object, and nothing in this class
        ''' stamps them.
        ''' </summary>
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Integer?)
                _CreatedBy = Value
            End Set
        End Property
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As DateTime?)
                _CreatedOn = Value
            End Set
        End Property
        Public Overridable Property LastModifyBy() As Integer?
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Integer?)
                _LastModifyBy = Value
            End Set
        End Property
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As DateTime?)
                _LastModifiedOn = Value
            End Set
        End Property
#End Region
	' +  --> Marker for CodeSmith: Do not remove this comment if you want to be able to re-run CodeSmith and modify this file

	End Class
#End Region

End Namespace

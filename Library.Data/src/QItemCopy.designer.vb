Option Strict Off
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


<Table(Name:="dbo.ItemCopy")>  _
Public Class QItemCopy
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = new PropertyChangingEventArgs(String.Empty)
	
	Private _ID As long
	
	Private _ItemID As long
	
	Private _CopyNumber As short
	
	Private _Description As String
	
	Private _Available As Boolean
	
	Private _Missing As Boolean
	
	Private _Reference As Boolean
	
	Private _Condition As String
	
	Private _Acquired As System.Nullable(Of Date)
	
	Private _Cost As System.Nullable(Of Decimal)
	
	Private _Status As long
	
	Private _Barcode As String
	
	Private _Location As System.Nullable(Of Long)
	
	Private _QNamedItem As EntityRef(Of QNamedItem)
	
	Public Sub New()
		MyBase.New
		Me._QNamedItem = New EntityRef(Of QNamedItem)
	End Sub
	
	<Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As long
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ItemID", DbType:="BigInt NOT NULL")>  _
	Public Property ItemID() As long
		Get
			Return Me._ItemID
		End Get
		Set
			If ((Me._ItemID = value)  _
						= false) Then
				If Me._QNamedItem.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._ItemID = value
				Me.SendPropertyChanged("ItemID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CopyNumber", DbType:="SmallInt NOT NULL")>  _
	Public Property CopyNumber() As short
		Get
			Return Me._CopyNumber
		End Get
		Set
			If ((Me._CopyNumber = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CopyNumber = value
				Me.SendPropertyChanged("CopyNumber")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Description", DbType:="VarChar(MAX)")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Available", DbType:="Bit NOT NULL")>  _
	Public Property Available() As Boolean
		Get
			Return Me._Available
		End Get
		Set
			If ((Me._Available = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Available = value
				Me.SendPropertyChanged("Available")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Missing", DbType:="Bit NOT NULL")>  _
	Public Property Missing() As Boolean
		Get
			Return Me._Missing
		End Get
		Set
			If ((Me._Missing = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Missing = value
				Me.SendPropertyChanged("Missing")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Reference", DbType:="Bit NOT NULL")>  _
	Public Property Reference() As Boolean
		Get
			Return Me._Reference
		End Get
		Set
			If ((Me._Reference = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Reference = value
				Me.SendPropertyChanged("Reference")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Condition", DbType:="VarChar(30)")>  _
	Public Property Condition() As String
		Get
			Return Me._Condition
		End Get
		Set
			If (String.Equals(Me._Condition, value) = false) Then
				Me.SendPropertyChanging
				Me._Condition = value
				Me.SendPropertyChanged("Condition")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Acquired", DbType:="DateTime")>  _
	Public Property Acquired() As System.Nullable(Of Date)
		Get
			Return Me._Acquired
		End Get
		Set
			If (Me._Acquired.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Acquired = value
				Me.SendPropertyChanged("Acquired")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Cost", DbType:="Money")>  _
	Public Property Cost() As System.Nullable(Of Decimal)
		Get
			Return Me._Cost
		End Get
		Set
			If (Me._Cost.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Cost = value
				Me.SendPropertyChanged("Cost")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Status", DbType:="BigInt NOT NULL")>  _
	Public Property Status() As long
		Get
			Return Me._Status
		End Get
		Set
			If ((Me._Status = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Status = value
				Me.SendPropertyChanged("Status")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Barcode", DbType:="VarChar(20)")>  _
	Public Property Barcode() As String
		Get
			Return Me._Barcode
		End Get
		Set
			If (String.Equals(Me._Barcode, value) = false) Then
				Me.SendPropertyChanging
				Me._Barcode = value
				Me.SendPropertyChanged("Barcode")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Location", DbType:="BigInt")>  _
	Public Property Location() As System.Nullable(Of Long)
		Get
			Return Me._Location
		End Get
		Set
			If (Me._Location.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Location = value
				Me.SendPropertyChanged("Location")
			End If
		End Set
	End Property
	
	<Association(Name:="QNamedItem_QItemCopy", Storage:="_QNamedItem", ThisKey:="ItemID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property QNamedItem() As QNamedItem
		Get
			Return Me._QNamedItem.Entity
		End Get
		Set
			Dim previousValue As QNamedItem = Me._QNamedItem.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._QNamedItem.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._QNamedItem.Entity = Nothing
					previousValue.QItemCopies.Remove(Me)
				End If
				Me._QNamedItem.Entity = value
				If (value Is Nothing) Then
					Me._ItemID = CType(Nothing,Long)
				Else
					value.QItemCopies.Add(Me)
					Me._ItemID = value.ID
				End If
				Me.SendPropertyChanged("QNamedItem")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

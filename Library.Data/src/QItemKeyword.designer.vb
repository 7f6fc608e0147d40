Option Strict Off
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


<Table(Name:="dbo.ItemKeyword")>  _
Public Class QItemKeyword
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = new PropertyChangingEventArgs(String.Empty)
	
	Private _ItemID As long
	
	Private _KeywordID As long
	
	Private _QKeyword As EntityRef(Of QKeyword)
	
	Private _QNamedItem As EntityRef(Of QNamedItem)
	
	Public Sub New()
		MyBase.New
		Me._QKeyword = New EntityRef(Of QKeyword)
		Me._QNamedItem = New EntityRef(Of QNamedItem)
	End Sub
	
	<Column(Storage:="_ItemID", DbType:="BigInt NOT NULL", IsPrimaryKey:=true)>  _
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
	
	<Column(Storage:="_KeywordID", DbType:="BigInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property KeywordID() As long
		Get
			Return Me._KeywordID
		End Get
		Set
			If ((Me._KeywordID = value)  _
						= false) Then
				If Me._QKeyword.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._KeywordID = value
				Me.SendPropertyChanged("KeywordID")
			End If
		End Set
	End Property
	
	<Association(Name:="QKeyword_QItemKeyword", Storage:="_QKeyword", ThisKey:="KeywordID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property QKeyword() As QKeyword
		Get
			Return Me._QKeyword.Entity
		End Get
		Set
			Dim previousValue As QKeyword = Me._QKeyword.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._QKeyword.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._QKeyword.Entity = Nothing
					previousValue.QItemKeywords.Remove(Me)
				End If
				Me._QKeyword.Entity = value
				If (value Is Nothing) Then
					Me._KeywordID = CType(Nothing,Long)
				Else
					value.QItemKeywords.Add(Me)
					Me._KeywordID = value.ID
				End If
				Me.SendPropertyChanged("QKeyword")
			End If
		End Set
	End Property
	
	<Association(Name:="QNamedItem_QItemKeyword", Storage:="_QNamedItem", ThisKey:="ItemID", OtherKey:="ID", IsForeignKey:=true)>  _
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
					previousValue.QItemKeywords.Remove(Me)
				End If
				Me._QNamedItem.Entity = value
				If (value Is Nothing) Then
					Me._ItemID = CType(Nothing,Long)
				Else
					value.QItemKeywords.Add(Me)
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

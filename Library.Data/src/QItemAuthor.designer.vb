Option Strict Off
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


<Table(Name:="dbo.ItemAuthor")>  _
Public Class QItemAuthor
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = new PropertyChangingEventArgs(String.Empty)
	
	Private _ItemID As long
	
	Private _AuthorID As long
	
	Private _Sequence As short
	
	Private _AuthorType As long
	
	Private _QAuthor As EntityRef(Of QAuthor)
	
	Private _QNamedItem As EntityRef(Of QNamedItem)
	
	Public Sub New()
		MyBase.New
		Me._QAuthor = New EntityRef(Of QAuthor)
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
	
	<Column(Storage:="_AuthorID", DbType:="BigInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property AuthorID() As long
		Get
			Return Me._AuthorID
		End Get
		Set
			If ((Me._AuthorID = value)  _
						= false) Then
				If Me._QAuthor.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._AuthorID = value
				Me.SendPropertyChanged("AuthorID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Sequence", DbType:="SmallInt NOT NULL")>  _
	Public Property Sequence() As short
		Get
			Return Me._Sequence
		End Get
		Set
			If ((Me._Sequence = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Sequence = value
				Me.SendPropertyChanged("Sequence")
			End If
		End Set
	End Property
	
	<Column(Storage:="_AuthorType", DbType:="BigInt NOT NULL")>  _
	Public Property AuthorType() As long
		Get
			Return Me._AuthorType
		End Get
		Set
			If ((Me._AuthorType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AuthorType = value
				Me.SendPropertyChanged("AuthorType")
			End If
		End Set
	End Property
	
	<Association(Name:="QAuthor_QItemAuthor", Storage:="_QAuthor", ThisKey:="AuthorID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property QAuthor() As QAuthor
		Get
			Return Me._QAuthor.Entity
		End Get
		Set
			Dim previousValue As QAuthor = Me._QAuthor.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._QAuthor.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._QAuthor.Entity = Nothing
					previousValue.QItemAuthors.Remove(Me)
				End If
				Me._QAuthor.Entity = value
				If (value Is Nothing) Then
					Me._AuthorID = CType(Nothing,Long)
				Else
					value.QItemAuthors.Add(Me)
					Me._AuthorID = value.ID
				End If
				Me.SendPropertyChanged("QAuthor")
			End If
		End Set
	End Property
	
	<Association(Name:="QNamedItem_QItemAuthor", Storage:="_QNamedItem", ThisKey:="ItemID", OtherKey:="ID", IsForeignKey:=true)>  _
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
					previousValue.QItemAuthors.Remove(Me)
				End If
				Me._QNamedItem.Entity = value
				If (value Is Nothing) Then
					Me._ItemID = CType(Nothing,Long)
				Else
					value.QItemAuthors.Add(Me)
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

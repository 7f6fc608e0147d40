Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ItemSubject")>  _
Partial Public Class QItemSubject
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ItemID As Long
	
	Private _SubjectID As Long
	
	Private _QNamedItem As EntityRef(Of QNamedItem)
	
	Private _QSubject As EntityRef(Of QSubject)
	
    Public Sub New()
        MyBase.New
        Me._QNamedItem = CType(Nothing,EntityRef(Of QNamedItem))
        Me._QSubject = CType(Nothing,EntityRef(Of QSubject))
    End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemID", DbType:="BigInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property ItemID() As Long
		Get
			Return Me._ItemID
		End Get
		Set
			If ((Me._ItemID = value)  _
						= false) Then
				If Me._QNamedItem.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ItemID = value
				Me.SendPropertyChanged("ItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubjectID", DbType:="BigInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SubjectID() As Long
		Get
			Return Me._SubjectID
		End Get
		Set
			If ((Me._SubjectID = value)  _
						= false) Then
				If Me._QSubject.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SubjectID = value
				Me.SendPropertyChanged("SubjectID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="QNamedItem_QItemSubject", Storage:="_QNamedItem", ThisKey:="ItemID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property QNamedItem() As QNamedItem
		Get
			Return Me._QNamedItem.Entity
		End Get
		Set
			Dim previousValue As QNamedItem = Me._QNamedItem.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._QNamedItem.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._QNamedItem.Entity = Nothing
					previousValue.QItemSubjects.Remove(Me)
				End If
				Me._QNamedItem.Entity = value
				If (Not (value) Is Nothing) Then
					value.QItemSubjects.Add(Me)
					Me._ItemID = value.ID
				Else
					Me._ItemID = CType(Nothing,Long)
				End If
				Me.SendPropertyChanged("QNamedItem")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="QSubject_QItemSubject", Storage:="_QSubject", ThisKey:="SubjectID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property QSubject() As QSubject
		Get
			Return Me._QSubject.Entity
		End Get
		Set
			Dim previousValue As QSubject = Me._QSubject.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._QSubject.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._QSubject.Entity = Nothing
					previousValue.QItemSubjects.Remove(Me)
				End If
				Me._QSubject.Entity = value
				If (Not (value) Is Nothing) Then
					value.QItemSubjects.Add(Me)
					Me._SubjectID = value.ID
				Else
					Me._SubjectID = CType(Nothing,Long)
				End If
				Me.SendPropertyChanged("QSubject")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, QItemSubject.emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Keyword")>  _
Partial Public Class QKeyword
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Long
	
	Private _FullName As String
	
	Private _QItemKeywords As EntitySet(Of QItemKeyword)
	
    Public Sub New()
        MyBase.New
        Me._QItemKeywords = New EntitySet(Of QItemKeyword)(AddressOf Me.attach_QItemKeywords, AddressOf Me.detach_QItemKeywords)
    End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Long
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property FullName() As String
		Get
			Return Me._FullName
		End Get
		Set
			If (String.Equals(Me._FullName, value) = false) Then
				Me.SendPropertyChanging
				Me._FullName = value
				Me.SendPropertyChanged("FullName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="QKeyword_QItemKeyword", Storage:="_QItemKeywords", ThisKey:="ID", OtherKey:="KeywordID")>  _
	Public Property QItemKeywords() As EntitySet(Of QItemKeyword)
		Get
			Return Me._QItemKeywords
		End Get
		Set
			Me._QItemKeywords.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, QKeyword.emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_QItemKeywords(ByVal entity As QItemKeyword)
		Me.SendPropertyChanging
		entity.QKeyword = Me
	End Sub
	
	Private Sub detach_QItemKeywords(ByVal entity As QItemKeyword)
		Me.SendPropertyChanging
		entity.QKeyword = Nothing
	End Sub
End Class

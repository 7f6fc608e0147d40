Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<System.Data.Linq.Mapping.DatabaseAttribute(Name:="Library")>  _
Partial Public Class LibraryDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
  #Region "Extensibility Method Definitions"
  Partial Private Sub OnCreated()
  End Sub
  #End Region
	
	Public Sub New(connection As String)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(connection As String, mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(connection As System.Data.IDbConnection, mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public ReadOnly Property QAuthors() As System.Data.Linq.Table(Of QAuthor)
		Get
			Return Me.GetTable(Of QAuthor)
		End Get
	End Property
	
	Public ReadOnly Property QCodeMediaTypes() As System.Data.Linq.Table(Of QCodeMediaType)
		Get
			Return Me.GetTable(Of QCodeMediaType)
		End Get
	End Property
	
	Public ReadOnly Property QCodeSeries() As System.Data.Linq.Table(Of QCodeSeries)
		Get
			Return Me.GetTable(Of QCodeSeries)
		End Get
	End Property
	
	Public ReadOnly Property QItemAuthors() As System.Data.Linq.Table(Of QItemAuthor)
		Get
			Return Me.GetTable(Of QItemAuthor)
		End Get
	End Property
	
	Public ReadOnly Property QItemCopies() As System.Data.Linq.Table(Of QItemCopy)
		Get
			Return Me.GetTable(Of QItemCopy)
		End Get
	End Property
	
	Public ReadOnly Property QItemKeywords() As System.Data.Linq.Table(Of QItemKeyword)
		Get
			Return Me.GetTable(Of QItemKeyword)
		End Get
	End Property
	
	Public ReadOnly Property QItemSubjects() As System.Data.Linq.Table(Of QItemSubject)
		Get
			Return Me.GetTable(Of QItemSubject)
		End Get
	End Property
	
	Public ReadOnly Property QKeywords() As System.Data.Linq.Table(Of QKeyword)
		Get
			Return Me.GetTable(Of QKeyword)
		End Get
	End Property
	
	Public ReadOnly Property QNamedItems() As System.Data.Linq.Table(Of QNamedItem)
		Get
			Return Me.GetTable(Of QNamedItem)
		End Get
	End Property
	
	Public ReadOnly Property QPublishers() As System.Data.Linq.Table(Of QPublisher)
		Get
			Return Me.GetTable(Of QPublisher)
		End Get
	End Property
	
	Public ReadOnly Property QSubjects() As System.Data.Linq.Table(Of QSubject)
		Get
			Return Me.GetTable(Of QSubject)
		End Get
	End Property
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Author")>  _
Partial Public Class QAuthor
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Long
	
	Private _LastName As String
	
	Private _FirstName As String
	
	Private _MiddleName As String
	
	Private _Suffix As String
	
	Private _BirthYear As System.Nullable(Of Short)
	
	Private _DeathYear As System.Nullable(Of Short)
	
	Private _Comments As String
	
	Private _QItemAuthors As EntitySet(Of QItemAuthor)
	
  #Region "Extensibility Method Definitions"
  Partial Private Sub OnLoaded()
  End Sub
  Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
  End Sub
  Partial Private Sub OnCreated()
  End Sub
  Partial Private Sub OnIDChanging(value As Long)
  End Sub
  Partial Private Sub OnIDChanged()
  End Sub
  Partial Private Sub OnLastNameChanging(value As String)
  End Sub
  Partial Private Sub OnLastNameChanged()
  End Sub
  Partial Private Sub OnFirstNameChanging(value As String)
  End Sub
  Partial Private Sub OnFirstNameChanged()
  End Sub
  Partial Private Sub OnMiddleNameChanging(value As String)
  End Sub
  Partial Private Sub OnMiddleNameChanged()
  End Sub
  Partial Private Sub OnSuffixChanging(value As String)
  End Sub
  Partial Private Sub OnSuffixChanged()
  End Sub
  Partial Private Sub OnBirthYearChanging(value As System.Nullable(Of Short))
  End Sub
  Partial Private Sub OnBirthYearChanged()
  End Sub
  Partial Private Sub OnDeathYearChanging(value As System.Nullable(Of Short))
  End Sub
  Partial Private Sub OnDeathYearChanged()
  End Sub
  Partial Private Sub OnCommentsChanging(value As String)
  End Sub
  Partial Private Sub OnCommentsChanged()
  End Sub
  #End Region
	
	Public Sub New()
		MyBase.New
		Me._QItemAuthors = New EntitySet(Of QItemAuthor)(AddressOf Me.attach_QItemAuthors, AddressOf Me.detach_QItemAuthors)
		OnCreated
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Long
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.OnIDChanging(value)
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
				Me.OnIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property LastName() As String
		Get
			Return Me._LastName
		End Get
		Set
			If (String.Equals(Me._LastName, value) = false) Then
				Me.OnLastNameChanging(value)
				Me.SendPropertyChanging
				Me._LastName = value
				Me.SendPropertyChanged("LastName")
				Me.OnLastNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FirstName", DbType:="VarChar(30)")>  _
	Public Property FirstName() As String
		Get
			Return Me._FirstName
		End Get
		Set
			If (String.Equals(Me._FirstName, value) = false) Then
				Me.OnFirstNameChanging(value)
				Me.SendPropertyChanging
				Me._FirstName = value
				Me.SendPropertyChanged("FirstName")
				Me.OnFirstNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MiddleName", DbType:="VarChar(30)")>  _
	Public Property MiddleName() As String
		Get
			Return Me._MiddleName
		End Get
		Set
			If (String.Equals(Me._MiddleName, value) = false) Then
				Me.OnMiddleNameChanging(value)
				Me.SendPropertyChanging
				Me._MiddleName = value
				Me.SendPropertyChanged("MiddleName")
				Me.OnMiddleNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Suffix", DbType:="VarChar(10)")>  _
	Public Property Suffix() As String
		Get
			Return Me._Suffix
		End Get
		Set
			If (String.Equals(Me._Suffix, value) = false) Then
				Me.OnSuffixChanging(value)
				Me.SendPropertyChanging
				Me._Suffix = value
				Me.SendPropertyChanged("Suffix")
				Me.OnSuffixChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BirthYear", DbType:="SmallInt")>  _
	Public Property BirthYear() As System.Nullable(Of Short)
		Get
			Return Me._BirthYear
		End Get
		Set
			If (Me._BirthYear.Equals(value) = false) Then
				Me.OnBirthYearChanging(value)
				Me.SendPropertyChanging
				Me._BirthYear = value
				Me.SendPropertyChanged("BirthYear")
				Me.OnBirthYearChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeathYear", DbType:="SmallInt")>  _
	Public Property DeathYear() As System.Nullable(Of Short)
		Get
			Return Me._DeathYear
		End Get
		Set
			If (Me._DeathYear.Equals(value) = false) Then
				Me.OnDeathYearChanging(value)
				Me.SendPropertyChanging
				Me._DeathYear = value
				Me.SendPropertyChanged("DeathYear")
				Me.OnDeathYearChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", DbType:="VarChar(250)")>  _
	Public Property Comments() As String
		Get
			Return Me._Comments
		End Get
		Set
			If (String.Equals(Me._Comments, value) = false) Then
				Me.OnCommentsChanging(value)
				Me.SendPropertyChanging
				Me._Comments = value
				Me.SendPropertyChanged("Comments")
				Me.OnCommentsChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="QAuthor_QItemAuthor", Storage:="_QItemAuthors", ThisKey:="ID", OtherKey:="AuthorID")>  _
	Public Property QItemAuthors() As EntitySet(Of QItemAuthor)
		Get
			Return Me._QItemAuthors
		End Get
		Set
			Me._QItemAuthors.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_QItemAuthors(entity As QItemAuthor)
		Me.SendPropertyChanging
		entity.QAuthor = Me
	End Sub
	
	Private Sub detach_QItemAuthors(entity As QItemAuthor)
		Me.SendPropertyChanging
		entity.QAuthor = Nothing
	End Sub
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CodeMediaType")>  _
Partial Public Class QCodeMediaType
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Long
	
	Private _FullName As String
	
	Private _CheckoutDays As Short
	
	Private _RenewDays As Short
	
	Private _RenewTimes As Short
	
	Private _DailyFine As Decimal
	
	Private _QNamedItems As EntitySet(Of QNamedItem)
	
  #Region "Extensibility Method Definitions"
  Partial Private Sub OnLoaded()
  End Sub
  Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
  End Sub
  Partial Private Sub OnCreated()
  End Sub
  Partial Private Sub OnIDChanging(value As Long)
  End Sub
  Partial Private Sub OnIDChanged()
  End Sub
  Partial Private Sub OnFullNameChanging(value As String)
  End Sub
  Partial Private Sub OnFullNameChanged()
  End Sub
  Partial Private Sub OnCheckoutDaysChanging(value As Short)
  End Sub
  Partial Private Sub OnCheckoutDaysChanged()
  End Sub
  Partial Private Sub OnRenewDaysChanging(value As Short)
  End Sub
  Partial Private Sub OnRenewDaysChanged()
  End Sub
  Partial Private Sub OnRenewTimesChanging(value As Short)
  End Sub
  Partial Private Sub OnRenewTimesChanged()
  End Sub
  Partial Private Sub OnDailyFineChanging(value As Decimal)
  End Sub
  Partial Private Sub OnDailyFineChanged()
  End Sub
  #End Region
	
	Public Sub New()
		MyBase.New
		Me._QNamedItems = New EntitySet(Of QNamedItem)(AddressOf Me.attach_QNamedItems, AddressOf Me.detach_QNamedItems)
		OnCreated
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Long
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.OnIDChanging(value)
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
				Me.OnIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property FullName() As String
		Get
			Return Me._FullName
		End Get
		Set
			If (String.Equals(Me._FullName, value) = false) Then
				Me.OnFullNameChanging(value)
				Me.SendPropertyChanging
				Me._FullName = value
				Me.SendPropertyChanged("FullName")
				Me.OnFullNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CheckoutDays", DbType:="SmallInt NOT NULL")>  _
	Public Property CheckoutDays() As Short
		Get
			Return Me._CheckoutDays
		End Get
		Set
			If ((Me._CheckoutDays = value)  _
						= false) Then
				Me.OnCheckoutDaysChanging(value)
				Me.SendPropertyChanging
				Me._CheckoutDays = value
				Me.SendPropertyChanged("CheckoutDays")
				Me.OnCheckoutDaysChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RenewDays", DbType:="SmallInt NOT NULL")>  _
	Public Property RenewDays() As Short
		Get
			Return Me._RenewDays
		End Get
		Set
			If ((Me._RenewDays = value)  _
						= false) Then
				Me.OnRenewDaysChanging(value)
				Me.SendPropertyChanging
				Me._RenewDays = value
				Me.SendPropertyChanged("RenewDays")
				Me.OnRenewDaysChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RenewTimes", DbType:="SmallInt NOT NULL")>  _
	Public Property RenewTimes() As Short
		Get
			Return Me._RenewTimes
		End Get
		Set
			If ((Me._RenewTimes = value)  _
						= false) Then
				Me.OnRenewTimesChanging(value)
				Me.SendPropertyChanging
				Me._RenewTimes = value
				Me.SendPropertyChanged("RenewTimes")
				Me.OnRenewTimesChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DailyFine", DbType:="Money NOT NULL")>  _
	Public Property DailyFine() As Decimal
		Get
			Return Me._DailyFine
		End Get
		Set
			If ((Me._DailyFine = value)  _
						= false) Then
				Me.OnDailyFineChanging(value)
				Me.SendPropertyChanging
				Me._DailyFine = value
				Me.SendPropertyChanged("DailyFine")
				Me.OnDailyFineChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="QCodeMediaType_QNamedItem", Storage:="_QNamedItems", ThisKey:="ID", OtherKey:="MediaType")>  _
	Public Property QNamedItems() As EntitySet(Of QNamedItem)
		Get
			Return Me._QNamedItems
		End Get
		Set
			Me._QNamedItems.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_QNamedItems(entity As QNamedItem)
		Me.SendPropertyChanging
		entity.QCodeMediaType = Me
	End Sub
	
	Private Sub detach_QNamedItems(entity As QNamedItem)
		Me.SendPropertyChanging
		entity.QCodeMediaType = Nothing
	End Sub
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CodeSeries")>  _
Partial Public Class QCodeSeries
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Long
	
	Private _FullName As String
	
	Private _QNamedItems As EntitySet(Of QNamedItem)
	
  #Region "Extensibility Method Definitions"
  Partial Private Sub OnLoaded()
  End Sub
  Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
  End Sub
  Partial Private Sub OnCreated()
  End Sub
  Partial Private Sub OnIDChanging(value As Long)
  End Sub
  Partial Private Sub OnIDChanged()
  End Sub
  Partial Private Sub OnFullNameChanging(value As String)
  End Sub
  Partial Private Sub OnFullNameChanged()
  End Sub
  #End Region
	
	Public Sub New()
		MyBase.New
		Me._QNamedItems = New EntitySet(Of QNamedItem)(AddressOf Me.attach_QNamedItems, AddressOf Me.detach_QNamedItems)
		OnCreated
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Long
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.OnIDChanging(value)
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
				Me.OnIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property FullName() As String
		Get
			Return Me._FullName
		End Get
		Set
			If (String.Equals(Me._FullName, value) = false) Then
				Me.OnFullNameChanging(value)
				Me.SendPropertyChanging
				Me._FullName = value
				Me.SendPropertyChanged("FullName")
				Me.OnFullNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="QCodeSeries_QNamedItem", Storage:="_QNamedItems", ThisKey:="ID", OtherKey:="Series")>  _
	Public Property QNamedItems() As EntitySet(Of QNamedItem)
		Get
			Return Me._QNamedItems
		End Get
		Set
			Me._QNamedItems.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_QNamedItems(entity As QNamedItem)
		Me.SendPropertyChanging
		entity.QCodeSeries = Me
	End Sub
	
	Private Sub detach_QNamedItems(entity As QNamedItem)
		Me.SendPropertyChanging
		entity.QCodeSeries = Nothing
	End Sub
End Class

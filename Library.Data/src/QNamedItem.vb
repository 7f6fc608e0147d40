' Maps one row of dbo.NamedItem to an object whose scalar properties mirror its columns and whose
' EntitySet and EntityRef fields hold the links. The links go down to author, copy, keyword and
' subject rows and up to media type, series and publisher rows. Each setter compares the old and
' new values and, only on a real change, raises PropertyChanging with a shared empty-name
' argument, stores the value, then raises PropertyChanged with the property name. Each foreign key
' can be written as a raw id until its parent reference is loaded or assigned. After that, only
' the reference property may change it, and that property keeps the id field and the parent's
' child set in step.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.NamedItem")> _
Partial Public Class QNamedItem
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Key that the four child sets match against their ItemID column.
    ''' </summary>
    Private _ID As Long
    Private _Title As String
    Private _Subtitle As String
    Private _Description As String
    Private _Edition As String
    ''' <summary>
    ''' Written both by the Publisher setter and directly by the QPublisher setter, which is how the
    ''' id follows the reference.
    ''' </summary>
    Private _Publisher As Nullable(Of Long)
    Private _Dewey As String
    Private _LC As String
    Private _ISxN As String
    Private _LCCN As String
    Private _Copyright As Nullable(Of Short)
    Private _Series As Nullable(Of Long)
    ''' <summary>
    ''' Not nullable, so clearing QCodeMediaType leaves 0 here rather than an empty value.
    ''' </summary>
    Private _MediaType As Long
    Private _OutOfPrint As Boolean
    ''' <summary>
    ''' Each child set is built once in the constructor with its attach and detach callbacks; the
    ''' set properties refill it rather than replace it.
    ''' </summary>
    Private _QItemAuthors As EntitySet(Of QItemAuthor)
    Private _QItemCopies As EntitySet(Of QItemCopy)
    Private _QItemKeywords As EntitySet(Of QItemKeyword)
    Private _QItemSubjects As EntitySet(Of QItemSubject)
    ''' <summary>
    ''' Parent references start neither loaded nor assigned, which is what lets the raw foreign key
    ''' setters run until a parent is touched.
    ''' </summary>
    Private _QCodeMediaType As EntityRef(Of QCodeMediaType)
    Private _QCodeSeries As EntityRef(Of QCodeSeries)
    Private _QPublisher As EntityRef(Of QPublisher)

    ''' <summary>
    ''' One instance serves every changing notification; its property name is empty, so listeners
    ''' learn that something is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        ' Each set gets this item's callbacks, so adding or removing a child also rewrites that
        ' child's back-reference to this item.
        Me._QItemAuthors = New EntitySet(Of QItemAuthor)(AddressOf Me.attach_QItemAuthors, AddressOf Me.detach_QItemAuthors)
        Me._QItemCopies = New EntitySet(Of QItemCopy)(AddressOf Me.attach_QItemCopies, AddressOf Me.detach_QItemCopies)
        Me._QItemKeywords = New EntitySet(Of QItemKeyword)(AddressOf Me.attach_QItemKeywords, AddressOf Me.detach_QItemKeywords)
        Me._QItemSubjects = New EntitySet(Of QItemSubject)(AddressOf Me.attach_QItemSubjects, AddressOf Me.detach_QItemSubjects)
        ' A default EntityRef holds no entity and reports HasLoadedOrAssignedValue as False.
        Me._QCodeMediaType = CType(Nothing, EntityRef(Of QCodeMediaType))
        Me._QCodeSeries = CType(Nothing, EntityRef(Of QCodeSeries))
        Me._QPublisher = CType(Nothing, EntityRef(Of QPublisher))
    End Sub

    ''' <summary>
    ''' IsDbGenerated lets the database supply the key on insert, and AutoSync.OnInsert reads it
    ''' back, so a new item keeps its default ID until it is inserted.
    ''' </summary>
    <ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Long
        Get
            Return Me._ID
        End Get
        Set(value As Long)
            ' Notifying only on a real change means writing the same value again raises no events.
            If ((Me._ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False marks the column as required; the setter itself still accepts Nothing.
    ''' </summary>
    <ColumnAttribute(Storage:="_Title", DbType:="VarChar(150) NOT NULL", CanBeNull:=False)> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(value As String)
            ' The shared String.Equals works when either side is Nothing; Nothing and an empty
            ' string count as different, so switching between them is a change.
            If (String.Equals(Me._Title, value) = False) Then
                Me.SendPropertyChanging()
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Subtitle", DbType:="VarChar(150)")> _
    Public Property Subtitle() As String
        Get
            Return Me._Subtitle
        End Get
        Set(value As String)
            If (String.Equals(Me._Subtitle, value) = False) Then
                Me.SendPropertyChanging()
                Me._Subtitle = value
                Me.SendPropertyChanged("Subtitle")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Description", DbType:="VarChar(MAX)")> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Edition", DbType:="VarChar(10)")> _
    Public Property Edition() As String
        Get
            Return Me._Edition
        End Get
        Set(value As String)
            If (String.Equals(Me._Edition, value) = False) Then
                Me.SendPropertyChanging()
                Me._Edition = value
                Me.SendPropertyChanged("Edition")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Publisher", DbType:="BigInt")> _
    Public Property Publisher() As Nullable(Of Long)
        Get
            Return Me._Publisher
        End Get
        Set(value As Nullable(Of Long))
            ' Nullable.Equals counts two empty values as equal, so writing Nothing over Nothing
            ' raises nothing.
            If (Me._Publisher.Equals(value) = False) Then
                ' Once QPublisher is loaded or assigned, the raw id can no longer be written here
                ' and this throws; change QPublisher instead, which updates this id itself.
                If Me._QPublisher.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._Publisher = value
                Me.SendPropertyChanged("Publisher")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Dewey", DbType:="VarChar(20)")> _
    Public Property Dewey() As String
        Get
            Return Me._Dewey
        End Get
        Set(value As String)
            If (String.Equals(Me._Dewey, value) = False) Then
                Me.SendPropertyChanging()
                Me._Dewey = value
                Me.SendPropertyChanged("Dewey")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_LC", DbType:="VarChar(25)")> _
    Public Property LC() As String
        Get
            Return Me._LC
        End Get
        Set(value As String)
            If (String.Equals(Me._LC, value) = False) Then
                Me.SendPropertyChanging()
                Me._LC = value
                Me.SendPropertyChanged("LC")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_ISxN", DbType:="VarChar(20)")> _
    Public Property ISxN() As String
        Get
            Return Me._ISxN
        End Get
        Set(value As String)
            If (String.Equals(Me._ISxN, value) = False) Then
                Me.SendPropertyChanging()
                Me._ISxN = value
                Me.SendPropertyChanged("ISxN")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_LCCN", DbType:="VarChar(12)")> _
    Public Property LCCN() As String
        Get
            Return Me._LCCN
        End Get
        Set(value As String)
            If (String.Equals(Me._LCCN, value) = False) Then
                Me.SendPropertyChanging()
                Me._LCCN = value
                Me.SendPropertyChanged("LCCN")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Copyright", DbType:="SmallInt")> _
    Public Property Copyright() As Nullable(Of Short)
        Get
            Return Me._Copyright
        End Get
        Set(value As Nullable(Of Short))
            ' Same nullable comparison as Publisher, but with no parent reference there is no
            ' guard.
            If (Me._Copyright.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Copyright = value
                Me.SendPropertyChanged("Copyright")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_Series", DbType:="BigInt")> _
    Public Property Series() As Nullable(Of Long)
        Get
            Return Me._Series
        End Get
        Set(value As Nullable(Of Long))
            If (Me._Series.Equals(value) = False) Then
                ' Same guard as Publisher: after QCodeSeries is loaded or assigned, only that
                ' reference may change this id.
                If Me._QCodeSeries.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._Series = value
                Me.SendPropertyChanged("Series")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_MediaType", DbType:="BigInt NOT NULL")> _
    Public Property MediaType() As Long
        Get
            Return Me._MediaType
        End Get
        Set(value As Long)
            If ((Me._MediaType = value) = False) Then
                ' Once QCodeMediaType is loaded or assigned, the id must be changed through it
                ' instead.
                If Me._QCodeMediaType.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._MediaType = value
                Me.SendPropertyChanged("MediaType")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_OutOfPrint", DbType:="Bit NOT NULL")> _
    Public Property OutOfPrint() As Boolean
        Get
            Return Me._OutOfPrint
        End Get
        Set(value As Boolean)
            If ((Me._OutOfPrint = value) = False) Then
                Me.SendPropertyChanging()
                Me._OutOfPrint = value
                Me.SendPropertyChanged("OutOfPrint")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Children are matched by their ItemID against this item's ID.
    ''' </summary>
    <AssociationAttribute(Name:="QNamedItem_QItemAuthor", Storage:="_QItemAuthors", ThisKey:="ID", OtherKey:="ItemID")> _
    Public Property QItemAuthors() As EntitySet(Of QItemAuthor)
        Get
            Return Me._QItemAuthors
        End Get
        Set(value As EntitySet(Of QItemAuthor))
            ' Assign refills the existing set instead of swapping the reference, so the callbacks
            ' wired in the constructor keep firing.
            Me._QItemAuthors.Assign(value)
        End Set
    End Property

    <AssociationAttribute(Name:="QNamedItem_QItemCopy", Storage:="_QItemCopies", ThisKey:="ID", OtherKey:="ItemID")> _
    Public Property QItemCopies() As EntitySet(Of QItemCopy)
        Get
            Return Me._QItemCopies
        End Get
        Set(value As EntitySet(Of QItemCopy))
            Me._QItemCopies.Assign(value)
        End Set
    End Property

    <AssociationAttribute(Name:="QNamedItem_QItemKeyword", Storage:="_QItemKeywords", ThisKey:="ID", OtherKey:="ItemID")> _
    Public Property QItemKeywords() As EntitySet(Of QItemKeyword)
        Get
            Return Me._QItemKeywords
        End Get
        Set(value As EntitySet(Of QItemKeyword))
            Me._QItemKeywords.Assign(value)
        End Set
    End Property

    <AssociationAttribute(Name:="QNamedItem_QItemSubject", Storage:="_QItemSubjects", ThisKey:="ID", OtherKey:="ItemID")> _
    Public Property QItemSubjects() As EntitySet(Of QItemSubject)
        Get
            Return Me._QItemSubjects
        End Get
        Set(value As EntitySet(Of QItemSubject))
            Me._QItemSubjects.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' IsForeignKey marks this side as holding the key: MediaType here points at QCodeMediaType.ID.
    ''' </summary>
    <AssociationAttribute(Name:="QCodeMediaType_QNamedItem", Storage:="_QCodeMediaType", ThisKey:="MediaType", OtherKey:="ID", IsForeignKey:=True)> _
    Public Property QCodeMediaType() As QCodeMediaType
        Get
            Return Me._QCodeMediaType.Entity
        End Get
        Set(value As QCodeMediaType)
            Dim previousValue As QCodeMediaType = Me._QCodeMediaType.Entity
            ' The second test lets the first assignment through even when both sides are Nothing,
            ' which marks the reference as assigned and resets the key.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._QCodeMediaType.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    ' The reference is cleared before the old parent's set is changed, so a detach
                    ' callback that writes Nothing back into this property meets an equal,
                    ' assigned value and goes no further.
                    Me._QCodeMediaType.Entity = Nothing
                    previousValue.QNamedItems.Remove(Me)
                End If
                Me._QCodeMediaType.Entity = value
                If ((value Is Nothing) = False) Then
                    value.QNamedItems.Add(Me)
                    ' The key field is written directly, bypassing the MediaType setter and its
                    ' guard; no PropertyChanged is raised under the name MediaType.
                    Me._MediaType = value.ID
                Else
                    ' CType(Nothing, Long) is 0, so clearing the reference leaves MediaType at 0.
                    Me._MediaType = CType(Nothing, Long)
                End If
                Me.SendPropertyChanged("QCodeMediaType")
            End If
        End Set
    End Property

    <AssociationAttribute(Name:="QCodeSeries_QNamedItem", Storage:="_QCodeSeries", ThisKey:="Series", OtherKey:="ID", IsForeignKey:=True)> _
    Public Property QCodeSeries() As QCodeSeries
        Get
            Return Me._QCodeSeries.Entity
        End Get
        Set(value As QCodeSeries)
            Dim previousValue As QCodeSeries = Me._QCodeSeries.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._QCodeSeries.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._QCodeSeries.Entity = Nothing
                    previousValue.QNamedItems.Remove(Me)
                End If
                Me._QCodeSeries.Entity = value
                If ((value Is Nothing) = False) Then
                    value.QNamedItems.Add(Me)
                    ' The new parent's ID is copied into the nullable key, for example ID 12 gives
                    ' Series 12.
                    Me._Series = New Nullable(Of Long)(value.ID)
                Else
                    ' Clearing the reference empties Series rather than setting it to 0.
                    Me._Series = New Nullable(Of Long)()
                End If
                Me.SendPropertyChanged("QCodeSeries")
            End If
        End Set
    End Property

    <AssociationAttribute(Name:="QPublisher_QNamedItem", Storage:="_QPublisher", ThisKey:="Publisher", OtherKey:="ID", IsForeignKey:=True)> _
    Public Property QPublisher() As QPublisher
        Get
            Return Me._QPublisher.Entity
        End Get
        Set(value As QPublisher)
            ' Moving an item from publisher A to B (ID 7) raises changing and clears the
            ' reference. A.QNamedItems.Remove then runs A's detach, which sets this property to
            ' Nothing and stops at the equality test. The reference then becomes B, and
            ' B.QNamedItems.Add runs B's attach, which sets this property to B and stops likewise.
            ' Publisher ends up 7.
            Dim previousValue As QPublisher = Me._QPublisher.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._QPublisher.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._QPublisher.Entity = Nothing
                    previousValue.QNamedItems.Remove(Me)
                End If
                Me._QPublisher.Entity = value
                If ((value Is Nothing) = False) Then
                    value.QNamedItems.Add(Me)
                    Me._Publisher = New Nullable(Of Long)(value.ID)
                Else
                    Me._Publisher = New Nullable(Of Long)()
                End If
                Me.SendPropertyChanged("QPublisher")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Overridable, so a subclass can change how notifications go out; every setter and every
    ''' attach or detach callback calls it before writing.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    ''' <summary>
    ''' Raised after the write with the property's name; a new argument object is built on each
    ''' call.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Runs when a child is added to QItemAuthors and points the child's QNamedItem at this item;
    ''' the changing event fires first, so this item is also reported as about to change.
    ''' </summary>
    Private Sub attach_QItemAuthors(ByVal entity As QItemAuthor)
        Me.SendPropertyChanging()
        entity.QNamedItem = Me
    End Sub

    ''' <summary>
    ''' Runs when a child is removed from QItemAuthors and clears the child's back-reference.
    ''' </summary>
    Private Sub detach_QItemAuthors(ByVal entity As QItemAuthor)
        Me.SendPropertyChanging()
        entity.QNamedItem = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as the author callbacks, for the copies set.
    ''' </summary>
    Private Sub attach_QItemCopies(ByVal entity As QItemCopy)
        Me.SendPropertyChanging()
        entity.QNamedItem = Me
    End Sub

    Private Sub detach_QItemCopies(ByVal entity As QItemCopy)
        Me.SendPropertyChanging()
        entity.QNamedItem = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for the keywords set.
    ''' </summary>
    Private Sub attach_QItemKeywords(ByVal entity As QItemKeyword)
        Me.SendPropertyChanging()
        entity.QNamedItem = Me
    End Sub

    Private Sub detach_QItemKeywords(ByVal entity As QItemKeyword)
        Me.SendPropertyChanging()
        entity.QNamedItem = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for the subjects set.
    ''' </summary>
    Private Sub attach_QItemSubjects(ByVal entity As QItemSubject)
        Me.SendPropertyChanging()
        entity.QNamedItem = Me
    End Sub

    Private Sub detach_QItemSubjects(ByVal entity As QItemSubject)
        Me.SendPropertyChanging()
        entity.QNamedItem = Nothing
    End Sub
End Class

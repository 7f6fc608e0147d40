' Maps a dbo.Publisher row and keeps the set of items whose Publisher column names it. Scalar
' setters notify only on a real change, using one shared empty-name argument for PropertyChanging.
' The item set is wired so that adding or removing an item rewrites that item's QPublisher
' reference, and through it the item's Publisher key.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Publisher")> _
Partial Public Class QPublisher
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _ID As Long
    Private _FullName As String
    Private _WebSite As String
    Private _QNamedItems As EntitySet(Of QNamedItem)

    ''' <summary>
    ''' Shared by all changing notifications; the empty name does not say which property is
    ''' changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        Me._QNamedItems = New EntitySet(Of QNamedItem)(AddressOf Me.attach_QNamedItems, AddressOf Me.detach_QNamedItems)
    End Sub

    ''' <summary>
    ''' Database-assigned key, read back after insert; an item copies it into its Publisher column
    ''' when linked to this publisher.
    ''' </summary>
    <ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Long
        Get
            Return Me._ID
        End Get
        Set(value As Long)
            If ((Me._ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False marks the name as required, though the setter accepts Nothing.
    ''' </summary>
    <ColumnAttribute(Storage:="_FullName", DbType:="VarChar(100) NOT NULL", CanBeNull:=False)> _
    Public Property FullName() As String
        Get
            Return Me._FullName
        End Get
        Set(value As String)
            If (String.Equals(Me._FullName, value) = False) Then
                Me.SendPropertyChanging()
                Me._FullName = value
                Me.SendPropertyChanged("FullName")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_WebSite", DbType:="VarChar(255)")> _
    Public Property WebSite() As String
        Get
            Return Me._WebSite
        End Get
        Set(value As String)
            If (String.Equals(Me._WebSite, value) = False) Then
                Me.SendPropertyChanging()
                Me._WebSite = value
                Me.SendPropertyChanged("WebSite")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Matches items whose Publisher column equals this ID.
    ''' </summary>
    <AssociationAttribute(Name:="QPublisher_QNamedItem", Storage:="_QNamedItems", ThisKey:="ID", OtherKey:="Publisher")> _
    Public Property QNamedItems() As EntitySet(Of QNamedItem)
        Get
            Return Me._QNamedItems
        End Get
        Set(value As EntitySet(Of QNamedItem))
            ' Refills the existing set so the attach and detach callbacks stay in place.
            Me._QNamedItems.Assign(value)
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Runs when an item is added to QNamedItems; setting entity.QPublisher makes the item record
    ''' this publisher and its ID. When the add comes from that same setter, the reference is
    ''' already this publisher, so the call stops at its equality test.
    ''' </summary>
    Private Sub attach_QNamedItems(ByVal entity As QNamedItem)
        Me.SendPropertyChanging()
        entity.QPublisher = Me
    End Sub

    ''' <summary>
    ''' Runs on removal; the item's QPublisher setter then empties its Publisher key.
    ''' </summary>
    Private Sub detach_QNamedItems(ByVal entity As QNamedItem)
        Me.SendPropertyChanging()
        entity.QPublisher = Nothing
    End Sub
End Class

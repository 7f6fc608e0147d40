' Maps a dbo.Subject row and holds the QItemSubject rows that link this subject to items. Setters
' notify only on a real change, using one shared empty-name argument for PropertyChanging. The
' link set is wired to rewrite each link's QSubject reference whenever a link is added or removed.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Subject")> _
Partial Public Class QSubject
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _ID As Long
    Private _FullName As String
    Private _QItemSubjects As EntitySet(Of QItemSubject)

    ''' <summary>
    ''' A single shared instance; its empty name means listeners cannot tell which property is
    ''' changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        Me._QItemSubjects = New EntitySet(Of QItemSubject)(AddressOf Me.attach_QItemSubjects, AddressOf Me.detach_QItemSubjects)
    End Sub

    ''' <summary>
    ''' Filled by the database on insert and read back afterwards; links match their SubjectID
    ''' against it.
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
    <ColumnAttribute(Storage:="_FullName", DbType:="VarChar(150) NOT NULL", CanBeNull:=False)> _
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

    ''' <summary>
    ''' Links are matched by their SubjectID against this ID.
    ''' </summary>
    <AssociationAttribute(Name:="QSubject_QItemSubject", Storage:="_QItemSubjects", ThisKey:="ID", OtherKey:="SubjectID")> _
    Public Property QItemSubjects() As EntitySet(Of QItemSubject)
        Get
            Return Me._QItemSubjects
        End Get
        Set(value As EntitySet(Of QItemSubject))
            ' Refills the existing set so the callbacks from the constructor keep firing.
            Me._QItemSubjects.Assign(value)
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Runs when a link is added; raises this subject's changing event, then points the link's
    ''' QSubject at this subject.
    ''' </summary>
    Private Sub attach_QItemSubjects(ByVal entity As QItemSubject)
        Me.SendPropertyChanging()
        entity.QSubject = Me
    End Sub

    ''' <summary>
    ''' Runs when a link is removed and clears the link's QSubject.
    ''' </summary>
    Private Sub detach_QItemSubjects(ByVal entity As QItemSubject)
        Me.SendPropertyChanging()
        entity.QSubject = Nothing
    End Sub
End Class

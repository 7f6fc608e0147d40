Imports SqlServer

''' <summary>
''' Adds a publisher, an author and an item with a copy to the Library database, then lists the
''' catalogue with each item's publisher and authors. The one argument is the connection string.
''' </summary>
Module Example

    Sub Main(ByVal args() As String)
        Using connection As New SqlServerConnection(args(0))
            connection.Open()
            Using db As New LibraryDataContext(connection)
                Dim publisher As New QPublisher With {.FullName = "Example Press"}
                Dim author As New QAuthor With {.LastName = "Example", .FirstName = "Ann"}
                Dim item As New QNamedItem With {.Title = "An Example Book", .QPublisher = publisher}
                item.QItemAuthors.Add(New QItemAuthor With {.QAuthor = author, .Sequence = 1})
                item.QItemCopies.Add(New QItemCopy With {.CopyNumber = 1, .Available = True})
                db.QNamedItems.InsertOnSubmit(item)
                db.SubmitChanges()
            End Using

            Using db As New LibraryDataContext(connection)
                For Each item As QNamedItem In db.QNamedItems.OrderBy(Function(i) i.ID)
                    Console.WriteLine("Item {0}: {1}", item.ID, item.Title)
                    If item.QPublisher IsNot Nothing Then
                        Console.WriteLine("  Publisher {0}: {1}", item.QPublisher.ID, item.QPublisher.FullName)
                    End If
                    For Each link As QItemAuthor In item.QItemAuthors
                        Console.WriteLine("  Author {0}: {1}, {2}", link.QAuthor.ID, link.QAuthor.LastName, link.QAuthor.FirstName)
                    Next
                Next
            End Using
        End Using
    End Sub

End Module

Imports System.Data.Linq
Imports SqlServer

''' <summary>
''' Checks LibraryDataContext over SqlServerConnection. One test writes an item to the database with
''' its publisher, media type, author link and copy, reads it back, changes it and deletes through
''' it, then removes the rows it made. The other three tests need no database and show how an
''' entity's reference property and its key property keep each other in step. OpenContext gives each
''' Using block a new connection and context, so a read in one block comes from the database and not
''' from objects that an earlier context already tracks.
''' </summary>
Public Class DataLayerTests

    Private Shared Function OpenContext() As LibraryDataContext
        Dim connection As New SqlServerConnection(My.Settings.DBConnection)
        connection.Open()
        Return New LibraryDataContext(connection)
    End Function

    <Fact>
    Public Sub ItemComesBackWithItsLinksUnderDatabaseKeysAndTakesAChangeAndADelete()
        Dim item As New QNamedItem With {.Title = "Round Trip", _
            .QPublisher = New QPublisher With {.FullName = "Trip Press"}, _
            .QCodeMediaType = New QCodeMediaType With {.FullName = "Book", .CheckoutDays = 14, .DailyFine = 0.25D}}
        item.QItemAuthors.Add(New QItemAuthor With {.QAuthor = New QAuthor With {.LastName = "Tripper"}, .Sequence = 1})
        item.QItemCopies.Add(New QItemCopy With {.CopyNumber = 1, .Barcode = "RT-1"})
        Try
            ' Inserting only the item is enough: SubmitChanges also inserts the new publisher,
            ' media type, author, link and copy that it reaches through the item.
            Using db As LibraryDataContext = OpenContext()
                db.QNamedItems.InsertOnSubmit(item)
                db.SubmitChanges()
            End Using
            ' SubmitChanges writes the keys that the database generated back into the objects, so
            ' these IDs are no longer 0.
            Assert.NotEqual(0L, item.ID)
            Assert.NotEqual(0L, item.QItemCopies.Single().ID)

            Using db As LibraryDataContext = OpenContext()
                Dim found As QNamedItem = db.QNamedItems.Single(Function(i) i.ID = item.ID)
                Assert.Equal(item.QPublisher.ID, found.QPublisher.ID)
                Assert.Equal("Trip Press", found.QPublisher.FullName)
                Assert.Equal(0.25D, found.QCodeMediaType.DailyFine)
                ' The link's AuthorID was filled from the author's new key during the insert.
                Assert.Equal(item.QItemAuthors.Single().AuthorID, found.QItemAuthors.Single().QAuthor.ID)
                Assert.Equal("RT-1", found.QItemCopies.Single().Barcode)
                found.Title = "Round Trip, Changed"
                db.QItemCopies.DeleteOnSubmit(found.QItemCopies.Single())
                db.SubmitChanges()
            End Using

            Using db As LibraryDataContext = OpenContext()
                Dim found As QNamedItem = db.QNamedItems.Single(Function(i) i.ID = item.ID)
                Assert.Equal("Round Trip, Changed", found.Title)
                Assert.Empty(found.QItemCopies)
            End Using
        Finally
            Using db As LibraryDataContext = OpenContext()
                ' Rows that refer to others are deleted before the rows they refer to. Because
                ' this is in Finally, it runs even when an assertion fails, and the {0} to {3}
                ' markers are passed as parameters.
                db.ExecuteCommand("DELETE FROM ItemAuthor WHERE ItemID = {0}; DELETE FROM ItemCopy WHERE ItemID = {0}; " & _
                    "DELETE FROM NamedItem WHERE ID = {0}; DELETE FROM Author WHERE ID = {1}; " & _
                    "DELETE FROM Publisher WHERE ID = {2}; DELETE FROM CodeMediaType WHERE ID = {3}", _
                    item.ID, item.QItemAuthors.Single().AuthorID, item.QPublisher.ID, item.QCodeMediaType.ID)
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub SettingAReferenceJoinsTheOtherSideAndMovingLeavesOnlyTheNewSide()
        Dim first As New QPublisher With {.ID = 1}
        Dim second As New QPublisher With {.ID = 2}
        Dim item As New QNamedItem With {.QPublisher = first}
        Assert.Contains(item, first.QNamedItems)
        ' Setting the reference also added the item to the publisher's collection and copied the
        ' publisher's ID into the nullable Publisher key.
        Assert.Equal(1L, item.Publisher.Value)

        item.QPublisher = second
        Assert.DoesNotContain(item, first.QNamedItems)
        Assert.Contains(item, second.QNamedItems)
        Assert.Equal(2L, item.Publisher.Value)
    End Sub

    <Fact>
    Public Sub ClearingAReferenceEmptiesANullableKeyAndZeroesANotNullKey()
        Dim item As New QNamedItem With {.QPublisher = New QPublisher With {.ID = 1}, _
            .QCodeSeries = New QCodeSeries With {.ID = 2}, .QCodeMediaType = New QCodeMediaType With {.ID = 3}}
        item.QPublisher = Nothing
        item.QCodeSeries = Nothing
        item.QCodeMediaType = Nothing
        Assert.False(item.Publisher.HasValue)
        Assert.False(item.Series.HasValue)
        Assert.Equal(0L, item.MediaType)
    End Sub

    <Fact>
    Public Sub SettingAKeyOnceItsReferenceHoldsAValueThrows()
        ' Each new reference counts as holding a value even with a default ID, so any later write
        ' to the matching key throws. Setting ItemID on a copy that is tied to the item throws in
        ' the same way.
        Dim item As New QNamedItem With {.QPublisher = New QPublisher(), .QCodeSeries = New QCodeSeries(), _
            .QCodeMediaType = New QCodeMediaType()}
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() item.Publisher = 5)
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() item.Series = 5)
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() item.MediaType = 5)
        Dim copy As New QItemCopy With {.QNamedItem = item}
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() copy.ItemID = 5)
    End Sub

End Class

''' <summary>
''' Controls live in the designer part; the form's Name property is RentBooks.
''' </summary>
Friend Class frmRentBooks

End Class

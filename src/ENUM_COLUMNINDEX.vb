''' <summary>
''' Column positions of a book: the CSV order of BookShelfClass.FieldName and ConvertBookClassToCSVLine.
''' </summary>
Public Enum ENUM_COLUMNINDEX
    SerialNumber
    ISBNCode
    Title
    TitleKana
    Price
    Author
    Publisher
    ReleasedDate
    FirstRegisteredDate
    LastRegisteredDate
    DetailURL
    CoverImageURL
    Depository
    PossessionNumber
    IsRented
    Category
    Tag1
    Tag2
    Tag3
End Enum

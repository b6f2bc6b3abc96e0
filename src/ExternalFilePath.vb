''' <summary>
''' Holds the CSV file paths and the image folder path used for storage.
''' </summary>
Public Class ExternalFilePath
    Public Property BookShelfCSVPath As String
    Public Property RentedHistoryCSVPath As String
    Public Property StoreImagesFolderPath As String
    Public Property UserDataCSVPath As String
End Class

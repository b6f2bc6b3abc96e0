' Holds one book's catalogue record as public fields. The constructor sets every field to an empty
' or default value, taking only the ISBN from its argument. A shared property counts the fields
' the class declares, using reflection.
Imports System.Math
Imports System.Reflection
Public Class BookClass
	Public SerialNumber As Integer				'シーケンス番号(削除されてもこの番号は再利用しない)
	Public ISBNCode As ULong						'ISBNコード
	Public Title As String				'タイトル
	Public TitleKana As String			'タイトル読み仮名
	Public Price As Integer				'定価(円)
	Public Author As String				'著者
	Public Publisher As String			'出版元
	Public ReleasedDate As Date			'出版日
	Public FirstRegisteredDate As Date	'初回登録日
	Public LastRegisteredDate As Date	'最終登録日
	Public DetailURL As String			'詳細情報URL(Amazonなど)
	Public CoverImageURL As String		'表紙の画像URL
	Public Depository As ENUM_Depository		'配置場所
	Public PossessionNumber As Integer
	Public IsRented As Boolean
	Public Category As String		'カテゴリー1
	Public Tag1 As String				'タグ状のもの1(同じ内容でも複数登録可)
	Public Tag2 As String				'タグ状のもの2
	Public Tag3 As String				'タグ状のもの3
	''' <summary>
	''' When no argument is given, the ISBN is 0. SerialNumber also starts at 0.
	''' </summary>
	Public Sub New(Optional ByVal ISBN As ULong = 0)
		Me.SerialNumber = 0
		Me.ISBNCode = ISBN
		Me.Title = ""
		Me.TitleKana = ""
		Me.Price = 0
		Me.Author = ""
		Me.Publisher = ""
		Me.ReleasedDate = Nothing	'取得したデータ次第では欠損の可能性
		Me.FirstRegisteredDate = Nothing
		Me.LastRegisteredDate = Nothing
		Me.DetailURL = ""
		Me.CoverImageURL = ""
		Me.Depository = ENUM_Depository.Unknown
		' A new record starts as one copy held and not rented out.
		Me.PossessionNumber = 1
		Me.IsRented = False
		Me.Category = ""
		Me.Tag1 = ""
		Me.Tag2 = ""
		Me.Tag3 = ""
	End Sub

	Public Shared ReadOnly Property TheNumberOfFields() As Integer
		Get
			Dim FieldCount As Integer = 0
			Dim T As Type = GetType(BookClass)
			Dim Meminfo() As MemberInfo
			Dim ItemOfMember As MemberInfo
			' Counts the declared fields, one per CSV column.
			Meminfo = T.GetFields(BindingFlags.DeclaredOnly Or BindingFlags.Instance _
										Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
			' Each declared field adds one, so the 19 fields here give 19. Adding or removing any
			' field, whether public or private, shared or instance, changes the result.
			For Each ItemOfMember In Meminfo
				FieldCount += 1
			Next
			Return FieldCount
		End Get
	End Property

End Class

' Stand-in for the MyKad (Malaysian ID card) smart-card reader library (frmMyKad.GetMyKadInfo)
' read through a PC/SC reader such as "FT SCR2000 0". No reader can be attached here: the card in
' the reader is the file MyKadCard.txt beside the program, lines "Field=Value" with the fields
' Name, IC, Gender, DOB (yyyy-MM-dd), BirthPlace, IssueDate, Citizenship, Race, Religion, OldIC,
' Address and Photo (an image file, relative to the program folder). No file means no card.
' Built once as its own library, which 026 and 034 reference.

Namespace frmMyKad
    Public Class GetMyKadInfo
        Public Const CardFileName As String = "MyKadCard.txt"
        Private Shared ReadOnly Fields() As String = {"Name", "IC", "Gender", "DOB", "BirthPlace", "IssueDate", _
            "Citizenship", "Race", "Religion", "OldIC", "Address"}

        ''' <summary>The card's fields joined by "|" in the order of Fields, the date of birth as yyyy-dd-MM.</summary>
        Public MyKadInfo As String = ""
        Private PhotoFile As String = ""

        Public Function GetInfo(ByVal ReaderName As String) As Boolean
            Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
            Dim f As String = Path.Combine(dir, CardFileName)
            MyKadInfo = "" : PhotoFile = ""
            If Not File.Exists(f) Then Return False
            Dim vals As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In File.ReadAllLines(f)
                Dim i As Integer = line.IndexOf("="c)
                If i > 0 Then vals(line.Substring(0, i).Trim) = line.Substring(i + 1).Trim
            Next
            If vals.Count = 0 Then Return False
            Dim parts(Fields.Length - 1) As String
            For i As Integer = 0 To Fields.Length - 1
                Dim v As String = ""
                vals.TryGetValue(Fields(i), v)
                parts(i) = v
            Next
            ' the card holds the date of birth day before month
            Dim dob As Date
            If Date.TryParseExact(parts(3), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dob) Then
                parts(3) = dob.ToString("yyyy-dd-MM", Globalization.CultureInfo.InvariantCulture)
            End If
            MyKadInfo = String.Join("|", parts)
            Dim p As String = ""
            If vals.TryGetValue("Photo", p) AndAlso p <> "" Then PhotoFile = Path.Combine(dir, p)
            Return True
        End Function

        Public Function GetPhoto() As Image
            If PhotoFile = "" OrElse Not File.Exists(PhotoFile) Then Return Nothing
            Using fs As New FileStream(PhotoFile, FileMode.Open, FileAccess.Read)
                Return New Bitmap(Image.FromStream(fs))
            End Using
        End Function
    End Class
End Namespace

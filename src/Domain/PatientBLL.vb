Namespace Cylaza.Sysatro.CAS.Domain
    Public Class PatientBLL
        ' A stored patient number has 10 characters: its leading letters upper-cased, then its digits,
        ' with zeros between the two to fill it up (p123 gives P000000123).
        Public Function PatientNumberConvert(ByVal strPtNo As String) As String
            strPtNo = strPtNo.ToUpperInvariant()
            Dim intLetters As Integer = 0
            While intLetters < strPtNo.Length AndAlso Char.IsLetter(strPtNo(intLetters))
                intLetters += 1
            End While
            Return strPtNo.Substring(0, intLetters) & strPtNo.Substring(intLetters).PadLeft(10 - intLetters, "0"c)
        End Function
    End Class
End Namespace

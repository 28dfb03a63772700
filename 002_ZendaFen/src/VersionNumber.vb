''' <summary>
''' Parses a version string into an integer array and compares two versions part by part. The
''' constructor fills VersionArr, and the three public comparison properties each call one private
''' comparer that treats missing trailing parts as zero, so "1.2" equals "1.2.0". VersionAsString
''' rebuilds the dotted form from the parsed integers.
''' </summary>
Friend Class VersionNumber
    Public VersionArr() As Integer

    Public Sub New(ByVal VersionString As String)
        'Compair this version with other version

        'Change , to .
        VersionString = VersionString.Replace(",", ".")

        ' Commas were already turned into dots, so "1,2,3" and "1.2.3" both split into three
        ' parts.
        Dim _VersionArr() As String = VersionString.Split("."c)
        ReDim VersionArr(_VersionArr.Length - 1)

        For i As Integer = 0 To _VersionArr.Length - 1
            ' A part that is not numeric stays at zero, so "1.x.3" is held as 1, 0, 3.
            If IsNumeric(_VersionArr(i)) Then VersionArr(i) = CInt(_VersionArr(i))
        Next
    End Sub

    Private ReadOnly Property CompareWith(ByVal OtherVersion As VersionNumber, ByVal Comparer As String) As Boolean
        Get
            'Find the biggest version number array
            Dim MaxLevel As Integer = VersionArr.Length
            ' The loop runs to the longer length, and a part missing on either side counts as
            ' zero.
            If OtherVersion.VersionArr.Length > MaxLevel Then MaxLevel = OtherVersion.VersionArr.Length

            'Compare each part of the VersionArr
            For i As Integer = 0 To MaxLevel - 1
                Dim LocalVer As Integer = 0
                Dim ComparerVer As Integer = 0

                If VersionArr.Length > i Then LocalVer = VersionArr(i)
                If OtherVersion.VersionArr.Length > i Then ComparerVer = OtherVersion.VersionArr(i)

                ' For "<" and ">" the first differing part decides, e.g. 1.2.9 against 1.3 stops
                ' at index 1 because 2 < 3; equal parts move on to the next index.
                Select Case Comparer
                    Case "="
                        If LocalVer <> ComparerVer Then Return False
                    Case "<"
                        If LocalVer > ComparerVer Then Return False
                        If LocalVer < ComparerVer Then Return True
                    Case ">"
                        If LocalVer > ComparerVer Then Return True
                        If LocalVer < ComparerVer Then Return False

                End Select
            Next

            ' Getting here means every part matched, so equal versions are neither greater nor
            ' less.
            Select Case Comparer
                Case "="
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Public ReadOnly Property IsGratherThen(ByVal OtherVersion As VersionNumber) As Boolean
        Get
            Return CompareWith(OtherVersion, ">")
        End Get
    End Property

    Public ReadOnly Property IsEqualWith(ByVal OtherVersion As VersionNumber) As Boolean
        Get
            Return CompareWith(OtherVersion, "=")
        End Get
    End Property

    Public ReadOnly Property IsLessThen(ByVal OtherVersion As VersionNumber) As Boolean
        Get
            Return CompareWith(OtherVersion, "<")
        End Get
    End Property

    Public ReadOnly Property VersionAsString() As String
        Get
            Dim BuildString As String = ""

            ' Non-numeric parts print as 0 and leading zeros are dropped, e.g. "01.a" becomes
            ' "1.0".
            For i As Integer = 0 To VersionArr.Length - 1
                BuildString &= VersionArr(i)
                If i <> VersionArr.Length - 1 Then BuildString &= "."
            Next

            Return BuildString
        End Get
    End Property
End Class

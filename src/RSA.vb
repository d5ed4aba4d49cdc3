''' <summary>
''' Textbook RSA on 32-bit Integers. Encoding packs characters into blocks of NumBits(N)\8 bytes,
''' high byte first, raises each block to E mod N and joins the results as decimal text. Decoding
''' splits that text, raises each number to D mod N and unpacks the bytes back into characters.
''' PowerMod is square-and-multiply built on mulmod, which multiplies by repeated doubling and
''' addition. A separate checksum sums character codes.
''' </summary>
Public Class RSA

    Public Function modx(ByVal a As Integer, ByVal n As Integer) As Integer
        modx = a Mod n
    End Function

    ''' <summary>
    ''' Computes C*D mod N by adding C into the total for each set bit of D while doubling C; e.g.
    ''' (5,3,7) gives n1=5, then (3+5) mod 7 = 1, which matches 15 mod 7.
    ''' </summary>
    Public Function mulmod(ByVal C As Integer, ByVal D As Integer, ByVal N As Integer) As Integer
        Dim n1 As Integer
        Dim m As Integer

        n1 = 0
        C = modx(C, N)
        ' VB Mod keeps the sign of the dividend, so -3 Mod 7 is -3 and adding N turns it into 4.
        If C < 0 Then
            C = C + N
        End If

        While D >= 1
            m = D And 1
            If m <> 0 Then n1 = modx(C + n1, N)
            C = modx(C * 2, N)
            D = D >> 1
        End While
        mulmod = n1
    End Function

    ''' <summary>
    ''' Square-and-multiply: for each set bit of D the current power is folded into n1, and C is
    ''' squared each round; e.g. (4,3,7) gives n1=4, C=2, then n1=1, which matches 64 mod 7.
    ''' </summary>
    Public Function PowerMod(ByVal C As Integer, ByVal D As Integer, ByVal N As Integer)
        Dim n1 As Integer
        Dim m As Integer
        n1 = 1

        C = modx(C, N)
        If C < 0 Then
            C = C + N
        End If

        While D >= 1
            m = D And 1
            If (m <> 0) Then
                n1 = mulmod(C, n1, N)
            End If
            C = mulmod(C, C, N)
            D = D >> 1
        End While
        PowerMod = n1
    End Function

    ''' <summary>
    ''' Counts the shifts until the value reaches zero, i.e. its bit length; 3233 gives 12, and zero
    ''' or a negative value gives 0.
    ''' </summary>
    Public Function NumBits(ByVal sample As Integer) As Integer
        Dim n1 As Integer
        n1 = 0

        While sample > 0

            sample >>= 1
            n1 = n1 + 1
        End While

        NumBits = n1
    End Function

    ''' <summary>
    ''' The input is the comma-separated decimal list that RSAencode produces; a field that is not a
    ''' number makes CInt throw.
    ''' </summary>
    Public Function RSADecode(ByVal dataS As String, ByVal D As Integer, ByVal N As Integer) As String
        Dim dataArray() As String
        Dim data() As Integer
        Dim retval As String
        Dim i As Integer
        Dim temp As Integer

        Dim length As Integer

        retval = ""

        dataArray = Split(dataS, ",")
        ReDim data(0 To dataArray.Length - 1)

        For i = 0 To (dataArray.Length - 1)
            data(i) = CInt(dataArray(i))
        Next

        ' Bytes per block, e.g. 12 bits for N=3233 gives 1, so each number decodes to one
        ' character.
        length = NumBits(N) \ 8
        For i = 0 To (data.Length - 1)

            temp = PowerMod(data(i), D, N)

            If length > 3 Then
                retval = retval + Convert.ToChar((temp And &HFF000000) >> 24)
            End If
            If length > 2 Then
                retval = retval + Convert.ToChar((temp And &HFF0000) >> 16)
            End If
            If length > 1 Then
                retval = retval + Convert.ToChar((temp And &HFF00) >> 8)
            End If
            ' The low byte is always emitted, so a block length of 0 still yields one character
            ' per number.
            retval = retval + Convert.ToChar(temp And &HFF)
        Next
        RSADecode = retval
    End Function

    ''' <summary>
    ''' A round trip only works when every packed block value stays below N.
    ''' </summary>
    Public Function RSAencode(ByVal data As String, ByVal E As Integer, ByVal N As Integer) As String
        Dim data2 As List(Of Integer) = New List(Of Integer)
        Dim retval As String

        Dim length As Integer
        Dim temp As Integer
        Dim i As Integer
        Dim m As Integer

        retval = ""

        length = NumBits(N) \ 8
        For i = 0 To (data.Length - 1) Step length

            temp = 0

            m = 0
            While m < length And ((i + m) + 1) <= data.Length

                ' Characters fill the block from the high byte down; with length 2, "AB" packs to
                ' 65<<8 + 66 = 16706. A short final block leaves its low bytes zero, so "C" packs
                ' to 17152 and decodes with a trailing character 0.
                temp += AscW(Mid(data, i + m + 1, 1)) << ((length - m - 1) * 8)
                m = m + 1
            End While
            data2.Add(PowerMod(temp, E, N))
        Next

        For i = 0 To (data2.Count - 1)
            If i = 0 Then
                retval = data2(i).ToString
            Else
                retval = retval + "," + data2(i).ToString
            End If
        Next

        RSAencode = retval
    End Function

    ''' <summary>
    ''' Identical to RSAencode except that it joins with "-"; RSADecode splits only on commas, so
    ''' this output needs its dashes turned back into commas before decoding.
    ''' </summary>
    Public Function RSAencodeUrl(ByVal data As String, ByVal E As Integer, ByVal N As Integer) As String
        Dim data2 As List(Of Integer) = New List(Of Integer)
        Dim retval As String

        Dim length As Integer
        Dim temp As Integer
        Dim i As Integer
        Dim m As Integer

        retval = ""

        length = NumBits(N) \ 8
        For i = 0 To (data.Length - 1) Step length

            temp = 0

            m = 0
            While m < length And ((i + m) + 1) <= data.Length

                temp += AscW(Mid(data, i + m + 1, 1)) << ((length - m - 1) * 8)
                m = m + 1
            End While
            data2.Add(PowerMod(temp, E, N))
        Next

        For i = 0 To (data2.Count - 1)
            If i = 0 Then
                retval = data2(i).ToString
            Else
                retval = retval + "-" + data2(i).ToString
            End If
        Next

        RSAencodeUrl = retval
    End Function

    ''' <summary>
    ''' Adds up the character codes, e.g. "AB" gives 65+66=131, and the Integer total is returned
    ''' converted to its decimal text; an empty string gives 0.
    ''' </summary>
    Public Function checksum(ByVal cadena As String) As String

        Dim posicion As Integer = 0
        Dim total As Integer = 0

        Do Until posicion >= cadena.Length

            total = total + AscW(Mid(cadena, posicion + 1, 1))
            posicion = posicion + 1

        Loop

        checksum = total
    End Function

End Class

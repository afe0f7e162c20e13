Module Registration

    ''' <summary>
    ''' The value, 0 to 15, of one hexadecimal digit of the processor id.
    ''' </summary>
    Public Function GDEC(ByVal digit As Char) As Integer
        Return Convert.ToInt32(digit.ToString, 16)
    End Function
End Module

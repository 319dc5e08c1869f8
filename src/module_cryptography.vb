''' <summary>
''' Passes string encryption and decryption through one shared Class_Cryptograpy instance, so every
''' call uses the same object. It also turns byte arrays into dash-separated decimal or hex text.
''' </summary>
Module module_cryptography

    Private TDES As New Class_Cryptograpy

    Function Encrypt_String(ByVal text As String) As Byte()
        Return TDES.Encrypt(text)
    End Function


    Function Decrypt_String(ByVal text() As Byte) As String
        Return TDES.Decrypt(text)
    End Function


    Function convert_bytearray_to_string(ByVal b() As Byte) As String
        Dim s As String = ""

        For Each o As Byte In b
            s = s & o.ToString & "-"
        Next


        ' Removes the trailing dash left by the loop, so {10, 200} gives "10-200".
        s = s.Remove(Len(s) - 1, 1)

        Return s
    End Function

    Function convert_bytearray_to_hexstring(ByVal b() As Byte) As String
        Dim s As String = ""

        For Each o As Byte In b
            ' Hex adds no leading zero, so 5 becomes "5" and not "05".
            s = s & Hex(o) & "-"
        Next


        s = s.Remove(Len(s) - 1, 1)

        Return s
    End Function


    Function convert_string_to_bytearray(ByVal text As String) As Byte()
        '10-200-34-11-255-122-121-4-23

        Dim s() As String = Split(text, "-")


        For Each o As String In s
            Console.WriteLine(o & " --> " & Convert.ToByte(o))
        Next

    End Function

End Module

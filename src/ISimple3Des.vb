''' <summary>
''' Contract for encrypting and decrypting text, each also overloaded with an explicit key string.
''' </summary>
Interface ISimple3Des
    Function Cifrar(ByVal plaintext As String) As String
    Function Decifrar(ByVal encryptedtext As String) As String
    Function Cifrar(ByVal texto As String, ByVal chave As String) As String
    Function Decifrar(ByVal texto As String, ByVal chave As String) As String
End Interface

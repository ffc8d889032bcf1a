Namespace AlbeTec.Enums
''' <summary>
''' Types of certificates.
''' </summary>
''' <remarks></remarks>
Public Enum TorrensCertificateDefaultTypes
    ''' <summary>
    ''' Residue is 3 and First is explicitly 4. A member added after Residue would also get 4 and
    ''' collide with First.
    ''' </summary>
    None
    Regular = 1
    Exchange
    Residue
    First = 4
End Enum
End Namespace

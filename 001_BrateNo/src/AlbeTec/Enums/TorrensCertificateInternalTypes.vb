Namespace AlbeTec.Enums
''' <summary>
''' Types of internal certificate types.
''' </summary>
''' <remarks></remarks>
Public Enum TorrensCertificateInternalTypes
	''' <summary>
	''' Residue here is 1 but is 3 in TorrensCertificateDefaultTypes. Do not cast between the two
	''' enums.
	''' </summary>
	None
	Residue
End Enum
End Namespace

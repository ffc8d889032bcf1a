Namespace BrateNo.ImagingBypass.Imaging
Public Enum ResolutionUnit
  ''' <summary>
  ''' No resolution unit is defined.
  ''' </summary>
  Undefined = 0	   
  'ResolutionUnit.Undefined	
  DotsPerInch = 1	   'ResolutionUnit.DotsPerInch	
  ''' <summary>
  ''' Explicit values 0, 1 and 2 keep the numbers fixed even if the members are reordered.
  ''' </summary>
  DotsPerCentimeter	= 2  'ResolutionUnit.DotsPerCentimeter	
End Enum
End Namespace

' Option scope levels: Application, Workstation and User; Application is the zero default.
Namespace BrateNo.Options
Public Enum OptionScopes
  Application
  Workstation
  User
End Enum
End Namespace

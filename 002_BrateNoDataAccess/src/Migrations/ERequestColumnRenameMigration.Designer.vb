Namespace Migrations
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
Partial Public NotInheritable Class ERequestColumnRenameMigration
End Class
End Namespace

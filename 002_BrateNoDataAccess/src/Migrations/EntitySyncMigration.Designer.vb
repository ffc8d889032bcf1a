Namespace Migrations
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
Partial Public NotInheritable Class EntitySyncMigration
End Class
End Namespace

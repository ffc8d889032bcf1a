Option Strict On
Option Explicit On

Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")>
    Partial Public NotInheritable Class HistoricalIndexEmailKey
        Implements IMigrationMetadata

        Private ReadOnly _resources As ResourceManager = New ResourceManager(GetType(HistoricalIndexEmailKey))

        ''' <summary>
        ''' Gets the <see cref="MigrationId" />.
        ''' </summary>
        ''' <returns>
        ''' A <see cref="String" />.
        ''' </returns>
        Private ReadOnly Property MigrationId() As String Implements IMigrationMetadata.Id
            Get
                Return "202502051543510_2025_2_3_0_1"
            End Get
        End Property

        ''' <summary>
        ''' Gets the <see cref="Source" />.
        ''' </summary>
        ''' <returns>
        ''' A <see cref="String" />.
        ''' </returns>
        Private ReadOnly Property Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Gets the <see cref="Target" />.
        ''' </summary>
        ''' <returns>
        ''' A <see cref="String" />.
        ''' </returns>
        Private ReadOnly Property Target() As String Implements IMigrationMetadata.Target
            Get
                Return Me._resources.GetString("Target")
            End Get
        End Property
    End Class
End Namespace

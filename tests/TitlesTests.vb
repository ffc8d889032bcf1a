Imports System.IO
Imports CSA.Titles.Domain
Imports Xunit

''' <summary>Vehicle titles and their liens as the title form saves and reads them, on a fresh database.</summary>
<Collection("modMain")>
Public Class TitlesTests

    Private Shared Sub SelectFreshDatabase()
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = TestDatabase.Create()}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        Assert.True(modMain.SetDatabase("(local)", "BrateNo"))
    End Sub

    <Fact>
    Public Sub TitleWithALienIsSavedAndReadBackWithItsLien()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()

        ' As TitleForm.NewTitle and a lien added on the form.
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Watercraft, .Number = "T-100", .VIN = "1HGCM82633A004352", .OwnerName = "Ann Lee", .IssuedBy = 7, .IssueDate = New Date(2026, 3, 2)}
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "First Bank", .Amount = 1500D, .Line1 = "First Bank", .Pages = 2})
        Assert.Equal(DomainObjectStates.Added, title.ObjectState)
        repo.Titles.Save(title)

        Dim stored = repo.Titles.GetByID(title.ID)
        Assert.Equal(DomainObjectStates.Unchanged, stored.ObjectState)
        Assert.Equal(TitleTypes.Watercraft, stored.TitleType)
        Assert.Equal("Ann Lee", stored.OwnerName)
        Assert.Equal("Active", stored.Status)
        Assert.False(stored.RecheckVinProtected)
        Assert.False(stored.TitleLiens.IsLoaded)
        stored.TitleLiens.Load()
        Dim lien = stored.TitleLiens.Single()
        Assert.Equal("First Bank", lien.LienHolder)
        Assert.Equal(1500D, lien.Amount)
        Assert.Equal("T-100", lien.Number)
        Assert.Equal(EntityState.Unchanged, lien.EntityState)
        Assert.Equal(lien.ID, repo.Liens.GetMostRecentLien(7).ID)

        ' A released lien is written back; a deleted one is gone.
        lien.Released = True
        repo.Titles.Save(stored)
        Assert.True(repo.Titles.GetByID(title.ID).Liens.Single().Released)
        repo.Titles.DeleteLien(lien)
        Assert.Empty(repo.Titles.GetByID(title.ID).Liens)
    End Sub

    <Fact>
    Public Sub ValidatorReportsMissingRequiredFieldsAsCriticalAndAnActiveVinAsAWarning()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        repo.Titles.Save(New BrateNo.Title With {.Number = "T-300", .VIN = "VIN300"})
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .VIN = "VIN300", .IssueDate = Today}

        Dim v As New CSA.Titles.Validation.TitleValidator(title) With {.RequireOwnerName = True, .RequireIssueDate = True, .WarnIfVinActive = True}
        Assert.False(v.Validate())
        Assert.Equal({"Please enter the owner's name.|True", "The VIN is on active title # T-300.|False"}, v.Errors.Select(Function(e) e.Message & "|" & e.IsCritical))

        title.OwnerName = "Ann Lee"
        title.VIN = "VIN301"
        Assert.True(v.Validate())
    End Sub

    <Fact>
    Public Sub TransferCarriesTheVehicleAndItsUnreleasedLiensToTheNewOwner()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-200", .VIN = "VIN200", .OwnerName = "Old Owner", .IssuedBy = 7}
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Kept Bank"})
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Paid Bank", .Released = True})
        repo.Titles.Save(title)

        Dim transfer = repo.Titles.CreateTransfer(repo.Titles.GetByID(title.ID))

        Assert.Equal(DomainObjectStates.Terminated, transfer.ObjectState)
        Assert.Equal("T-200", transfer.PriorTitleNumber)
        Assert.Equal("VIN200", transfer.VIN)
        Assert.Null(transfer.OwnerName)
        Assert.Equal("Kept Bank", transfer.TitleLiens.Single().LienHolder)
    End Sub

End Class

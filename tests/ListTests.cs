/*
 * These xUnit tests load the shipped Membres.xml through each GetList and check its contents, that
 * members sharing a city hold separate Ville copies, that StatutMembreList.GetList returns one
 * instance, and the postal-code prefix filter.
 */
using System.Linq;
using TestMembre.Objects;
using Xunit;

public class ListTests
{
    [Fact]
    public void GetListFillsMembersAndCitiesFromTheShippedFile()
    {
        MembreList membres = new MembreList();
        membres.GetList();
        VilleList villes = new VilleList();
        villes.GetList();

        Assert.Contains(villes, v => v.Nom == "Lyon" && v.CodePostal == "69001");
        Membre jean = membres.Single(m => m.Nom == "Jean Dupont");
        Assert.Equal("Joueur", jean.Statut.ID);
        Assert.Equal("Joueur", jean.Statut.Libelle);
        Assert.Equal("Lyon", jean.Ville.Nom);
        Assert.True(membres.Count >= 4);
        Assert.All(membres, m => Assert.Contains(villes, v => v.ID == m.Ville.ID));
    }

    [Fact]
    public void MembersSharingACityEachHaveTheirOwnVille()
    {
        MembreList membres = new MembreList();
        membres.GetList();
        Membre jean = membres.Single(m => m.Nom == "Jean Dupont");
        Membre luc = membres.Single(m => m.Nom == "Luc Petit");

        // Luc's city ID must still read "1" after this, so the change has to stay in Jean's own
        // Ville copy.
        jean.Ville.ID = "2";

        Assert.Equal("1", luc.Ville.ID);
    }

    [Fact]
    public void StatutMembreListGetListGivesTheSameList()
    {
        StatutMembreList list = StatutMembreList.GetList();
        Assert.NotNull(list);
        // Same compares references, so both calls must hand back the very same list object.
        Assert.Same(list, StatutMembreList.GetList());
    }

    [Fact]
    public void VilleByCPFiltreKeepsCitiesWhoseCodeStartsWithTheText()
    {
        VilleList villes = new VilleList();
        villes.GetList();

        Assert.Equal(new[] { "Lyon", "Villeurbanne" }, villes.Where(new VilleByCPFiltre("69").Filtrer).Select(v => v.Nom));
        // An empty prefix matches every code, since StartsWith with an empty string is true, so
        // all cities pass.
        Assert.Equal(villes.Count, villes.Count(new VilleByCPFiltre("").Filtrer));
        Assert.DoesNotContain(villes, new VilleByCPFiltre("00").Filtrer);
    }
}

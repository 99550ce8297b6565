using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace TestMembre.Objects
{
    public class MembreList : ObservableCollection<Membre>
    {
        /// <summary>
        /// Fills this list with the members of Membres.xml. Each member gets a Ville of its own,
        /// a copy of its city, so that changing one member's city leaves the others alone.
        /// </summary>
        public void GetList()
        {
            VilleList villes = new VilleList();
            villes.GetList();
            XDocument doc = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Membres.xml"));
            foreach (XElement e in doc.Root.Elements("Membre"))
            {
                Ville ville = villes.First(v => v.ID == (String)e.Attribute("Ville"));
                Add(new Membre {
                    Nom = (String)e.Attribute("Nom"),
                    Ville = new Ville { ID = ville.ID, Nom = ville.Nom, CodePostal = ville.CodePostal },
                    Statut = new StatutMembre((String)e.Attribute("Statut"))
                });
            }
        }
    }
}

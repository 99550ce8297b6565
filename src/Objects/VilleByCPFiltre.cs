using System;

namespace TestMembre.Objects
{
    /// <summary>
    /// Keeps the cities whose postal code starts with the typed text; used as a view's Filter.
    /// </summary>
    public class VilleByCPFiltre
    {
        private String m_CodePostal;

        public VilleByCPFiltre(String codePostal)
        {
            m_CodePostal = codePostal;
        }

        public bool Filtrer(Object item)
        {
            return ((Ville)item).CodePostal.StartsWith(m_CodePostal, StringComparison.Ordinal);
        }
    }
}

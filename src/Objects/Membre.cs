/*
 * Membre is a bindable member record: setting Nom, Ville or Statut stores the value, then raises
 * PropertyChanged with that property's name, even when the new value equals the old one.
 */
using System;
using System.ComponentModel;

namespace TestMembre.Objects
{
    public class Membre : INotifyPropertyChanged
    {
        private String m_Nom;
        public String Nom {
            get { return m_Nom; }
            set {
                m_Nom = value;
                OnPropertyChanged("Nom");
            }
        }
        private Ville m_Ville;
        public Ville Ville {
            get { return m_Ville; }
            set {
                m_Ville = value;
                // Only replacing the whole Ville raises this event; edits inside the current Ville
                // raise that Ville's own event instead.
                OnPropertyChanged("Ville");
            }
        }
        private StatutMembre m_Statut;
        public StatutMembre Statut {
            get { return m_Statut; }
            set {
                m_Statut = value;
                OnPropertyChanged("Statut");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;
        protected void OnPropertyChanged(string name) {
            PropertyChangedEventHandler handler = this.PropertyChanged;
            if (handler != null)
                handler(this, new PropertyChangedEventArgs(name));
        }
    }
}

/*
 * Ville is a bindable city record whose ID, Nom and CodePostal setters each store the value and
 * raise PropertyChanged with the property name.
 */
using System;
using System.ComponentModel;

namespace TestMembre.Objects
{
    public class Ville : INotifyPropertyChanged
    {
        private String m_ID;
        public String ID {
            get { return m_ID; }
            set {
                m_ID = value;
                // MembreList looks cities up by this ID.
                OnPropertyChanged("ID");
            }
        }
        private String m_Nom;
        public String Nom {
            get { return m_Nom; }
            set {
                m_Nom = value;
                OnPropertyChanged("Nom");
            }
        }
        private String m_CodePostal;
        public String CodePostal {
            get { return m_CodePostal; }
            set {
                m_CodePostal = value;
                OnPropertyChanged("CodePostal");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;
        protected void OnPropertyChanged(string name) {
            // Copying the delegate first means the null check and the call see the same handlers
            // even if one unsubscribes in between.
            PropertyChangedEventHandler handler = this.PropertyChanged;
            if (handler != null)
                handler(this, new PropertyChangedEventArgs(name));
        }
    }
}

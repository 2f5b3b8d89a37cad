/*
 * Parameter dialog preloaded with the current colour, hole and row counts; it caps the hole count
 * at the colour count, and the caller reads the three public spinners after OK.
 */
using System;
using System.Windows.Forms;

namespace MasterMind
{
    public partial class ParameterekForm : Form
    {
        /// Paraméterező ablak a jelenlegi értékekkel
        public ParameterekForm(int szinszam, int lukszam, int sorszam)
        {
            InitializeComponent();

            //A jelenlegi paraméterek betöltése
            numericUpDownSzinszam.Value= szinszam;
            // Set the cap before Value, because NumericUpDown throws on a Value above Maximum.
            numericUpDownLukszam.Maximum=numericUpDownSzinszam.Value;
            numericUpDownLukszam.Value=lukszam;
            numericUpDownKitalaloSorokSzama.Value=sorszam;
        }

        private void numericUpDownSzinszam_ValueChanged(object sender, EventArgs e)
        {
            // The secret needs distinct colours, so there can be no more holes than colours.
            numericUpDownLukszam.Maximum=numericUpDownSzinszam.Value;
        }

        

        
    }
}

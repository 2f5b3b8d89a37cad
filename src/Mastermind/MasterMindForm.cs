using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace MasterMind
{
    public partial class MasterMindForm : Form
    {
        //*******************************************************
        // Konstansok
        private const int MAXSZINEK = 10; //a programban maximálisan ennyi szín lehet
        /// <summary>
        /// MAXSOR row objects are built up front. The parameter dialog caps rows at 20, so sordb
        /// never exceeds this.
        /// </summary>
        private const int MAXSOR = 20; //a programban ennyi sor lehet
        /// <summary>
        /// Pixel height kept free for the buttons. The colour selector row starts here and the
        /// guess rows follow below it.
        /// </summary>
        private const int FELSOELTOLAS = 35; //felül a gombok miatt

        //*******************************************************
        // Változók
        //az alaphelyzetet magam adom meg, utána a paraméter ablak numerikus elemei állítják
        private static int szindb; //aktuálisan ennyi szín lehet
        private static int sordb; //ennyi kitalaló sor lesz
        private static int lukdb; //minden sorban ennyi lyuk lesz
        private static int lukAtmero; //lyukba beleírható kör átmérője
        private static int lukHely; //lyukak helyigénye, a lyukak között egy kis rés marad
        /// <summary>
        /// Rows are used from the bottom up, so this count also fixes the row scored next: sordb -
        /// 1 - ertekeltSorok.
        /// </summary>
        private static int ertekeltSorok; //eddigi értékelt sorok

        //*******************************************************
        // Rajzeszközök
        private static Pen keretToll = new Pen(Color.Brown, 4);

        //Ecsetek a lyukak kitöltéséhez
        private static SolidBrush feketeEcset = new SolidBrush(Color.Black); //helyes szín, helyes hely értékeléshez
        private static SolidBrush feherEcset = new SolidBrush(Color.White); //helyes szín, rossz hely értékeléshez
        private static SolidBrush[] szinesEcsetek = new SolidBrush[MAXSZINEK]; //tartja a szín ecseteket

        /// <summary>
        /// The index in this array is the colour number stored in szinSzama and feladat, so its
        /// length must stay MAXSZINEK.
        /// </summary>
        private static Color[] szin = new Color[MAXSZINEK] { Color.Red, Color.DarkBlue, Color.Green, Color.Yellow, Color.Orange,
                                                      Color.Magenta, Color.Cyan, Color.LightGreen, Color.LightBlue, Color.BlueViolet };
        //***********************************************************
        // Konstruktor
        public MasterMindForm()
        {
            // This sets the client area to 264x350, which atmeretez reads below.
            InitializeComponent();

            //Ecsetek létrehozása
            for (int i = 0; i < MAXSZINEK; i++)
            {
                szinesEcsetek[i] = new SolidBrush(szin[i]);
            }

            //Paraméterek alapértéke
            szindb = 6; //ennyi szín használatos
            lukdb = 4; //ennyi lyuk lesz egy kitalaló sorban
            sordb = MAXSZINEK;
            //Ablakméret és egyéb alap méretek
            atmeretez();

            //A színválasztó helye. Mindig MAXSZINEK-et hozok létre, a program a tényleges számú színt mutatja
            for (int i = 0; i < MAXSZINEK; i++)
            {
                Luk uj = new Luk(5 + i * lukHely, FELSOELTOLAS, luktipus.kijelolo, i);
                valaszto.Add(uj);
            }
            // A szín választó indulóértéke:
            valaszto[0].vanBenne = true;

            //A sorok létrehozása
            for (int i = 0; i < MAXSOR; i++)
            {
                // Each row sits one lukHely below the previous one, and row 0 is directly under
                // the selector row.
                LukSor uj = new LukSor(5, FELSOELTOLAS + (i + 1) * lukHely);
                sorok.Add(uj);
            }

            //Alaphelyzetbe rakó rutin.
            buttonUjJatek_Click(null, null);
        }

        //A lyukak adatai
        class Luk
        {
            public int X { get; set; }
            public int Y { get; set; }
            public luktipus tipus { get; set; }
            public bool vanBenne { get; set; } //Van benne színes, a kiválasztó esetén kereszt van benne
            public int szinSzama { get; set; } //csak a színlyukaknál használt
            public ertekeloTipus ertekelo { get; set; }

            public Luk(int x, int y, luktipus tip, int szinsz = 0)
            {
                X = x;
                Y = y;
                tipus = tip;
                vanBenne = false;
                ertekelo = ertekeloTipus.semmi;
                szinSzama = szinsz;
            }
            //Kirajzolás
            public void Kirajzol(Graphics g)
            {
                //mindig rajzol egy keretet
                g.DrawEllipse(keretToll, X, Y, lukAtmero, lukAtmero);

                // Every hole gets a frame. A selector is always filled with its colour and a cross
                // marks the chosen one. An evaluation hole is white for szinok, black for helisok
                // and empty for semmi.
                switch (tipus)
                {
                    case luktipus.jatekose: //játékos lyukja
                    case luktipus.kijelolo:
                        if (vanBenne || tipus == luktipus.kijelolo) //ha a színválasztóé vagy van bele téve golyó
                        {
                            g.FillEllipse(szinesEcsetek[this.szinSzama], X + 2, Y + 2, lukAtmero - 4, lukAtmero - 4);
                        }
                        if (tipus == luktipus.kijelolo && vanBenne) //a kijelölt színnél egy kereszt jelzi hogy éppen az van kijelölve
                        {
                            g.DrawLine(keretToll, X, Y, X + lukAtmero, Y + lukAtmero);
                            g.DrawLine(keretToll, X, Y + lukAtmero, X + lukAtmero, Y);
                        }
                        break;
                    case luktipus.ertekelo: //értékelő lyuk: fekete a jó szín jó helyen, fehér a jó szín rossz helyen
                        switch (this.ertekelo)
                        {
                            case ertekeloTipus.szinok:
                                g.FillEllipse(feherEcset, X + 2, Y + 2, lukAtmero - 4, lukAtmero - 4);
                                break;
                            case ertekeloTipus.helisok:
                                g.FillEllipse(feketeEcset, X + 2, Y + 2, lukAtmero - 4, lukAtmero - 4);
                                break;
                        }
                        break;
                }
            }
        }
        //Átmeretezés
        private void atmeretez()
        {
            //a helyigényt a szélesség és a magasság határozza meg
            int meretSzelesseg = (this.ClientRectangle.Width - 5) 
                                 / (lukdb + 1 + lukdb); //lukdb lyuk, egy hely a jelzőnek, lukdb értékelő lyuk
            // With the starting 264x350 client area, 4 holes and 10 rows, the width gives (264 -
            // 5) / 9 = 28 and the height gives (350 - 35) / 11 = 28, so lukHely = 28 and lukAtmero
            // = 23.
            int meretMagassag = 
                (this.ClientRectangle.Height - FELSOELTOLAS) / (sordb + 1); //sordb sor plusz a kiválasztó sor
            //A kisebb érték a kedvező
            lukHely = ((meretSzelesseg < meretMagassag) ? meretSzelesseg : meretMagassag);
            //a lyuk átmérője kisebb a helyénél
            lukAtmero = (int)(lukHely / 1.2); 
        }

        //Lyuk- és értékeléstípusok
        enum luktipus { jatekose, ertekelo, kijelolo };
        enum ertekeloTipus { semmi, szinok, helisok };

        //Lyukak sorozata egy sorban
        class LukSor
        {
            public List<Luk> kitalaloLukak = new List<Luk>(); //a játékos kitaláló lyukai
            public List<Luk> ertekeloLukak = new List<Luk>(); //ez pedig az értékelések helye

            public LukSor(int x, int y)
            {
                //Mindig MAXSZINEK lyukat hozok létre, a kirajzolás csak lukdb-t mutat
                for (int i = 0; i < MAXSZINEK; i++)
                {
                    //Kitaláló lyuk
                    Luk uj = new Luk(x + i * lukHely, y, luktipus.jatekose, 0);
                    this.kitalaloLukak.Add(uj);

                    //Az értékelő lyuk a kitaláló lyukak után
                    uj = new Luk(x + (i + lukdb + 1) * lukHely, y, luktipus.ertekelo, 0);
                    // The skipped column at index lukdb is where Form1_Paint draws the next-row
                    // marker.
                    this.ertekeloLukak.Add(uj);
                }
            }
            //Ha a méret vagy a lyukak száma változik,
            // akkor a lyukak helyét ezzel új helyre tudjuk állítani
            public void UjXY(int x, int y)
            {
                int i = 0;
                foreach (Luk luk in kitalaloLukak)
                {
                    luk.Y = y;
                    luk.X = x + (i++) * lukHely;
                }
                i = 0;
                foreach (Luk luk in ertekeloLukak)
                {
                    luk.Y = y;
                    // Same layout as the constructor, recomputed with the current lukdb and
                    // lukHely.
                    luk.X = x + (i++ + lukdb + 1) * lukHely;
                }
            }
            //A sor lyukait üres alaphelyzetbe állítja
            public void Alapba()
            {
                // Clears all MAXSZINEK holes, not only the shown ones, so no stale marks appear
                // when lukdb grows.
                foreach (Luk luk in kitalaloLukak)
                {
                    luk.vanBenne = false;
                }
                foreach (Luk luk in ertekeloLukak)
                {
                    luk.ertekelo = ertekeloTipus.semmi;
                }
            }

            public void Kirajzol(Graphics g) //annyit rajzoljon, amennyit a felhasználó beállított a paraméterezésnél
            {
                int i = 0;
                foreach (Luk luk in kitalaloLukak)
                {
                    // Holes past lukdb keep their state but are not drawn.
                    if (i++ < lukdb)
                    {
                        luk.Kirajzol(g);
                    }
                }
                i=0;
                foreach (Luk luk in ertekeloLukak)
                {
                    if (i++ < lukdb)
                    {
                        luk.Kirajzol(g);
                    }
                }
            }
        }
        //***********************************************************
        // Adatszerkezet
        private List<LukSor> sorok = new List<LukSor>(); //a kitaláló sorok
        private List<Luk> valaszto = new List<Luk>(); //ez tárolja a színválasztást
        /// <summary>
        /// Only the first lukdb entries are used, and they hold distinct colour numbers below
        /// szindb.
        /// </summary>
        private int[] feladat = new int[MAXSZINEK]; //a kitalálandó színek sorszámai
        //***********************************************************
        // Ablak méretének változásakor a rajz helyét újraszámolom
        private void Form1_SizeChanged(object sender, EventArgs e)
        {
            //Az ablak legalább olyan széles legyen, hogy a gombok elférjenek
            int legkisebb = buttonParameterek.Location.X + buttonParameterek.Size.Width;
            if (this.ClientRectangle.Width < legkisebb)
            {
                // Width minus client width is the border, so this makes the client exactly
                // legkisebb wide. Setting Width raises SizeChanged again.
                this.Width = legkisebb + this.Width - this.ClientRectangle.Width;
            }
            //Legkisebb magasság
            legkisebb = 55 + 200;
            if (this.ClientRectangle.Height < legkisebb)
            {
                this.Height = legkisebb + this.Height - this.ClientRectangle.Height;
            }
            //Lyukméret újraszámolása
            atmeretez();
            int i = 0;
            //Új méretek alapján a színválasztók
            foreach (var luk in valaszto)
            {
                luk.X = 5 + i++ * lukHely;
            }
            
            i = 0;
            foreach (var sor in sorok)
            {
                // Rows past sordb are neither drawn nor clickable, so they keep their old position
                // until sordb grows and this runs again.
                if (i < sordb)
                {
                    sor.UjXY(5, FELSOELTOLAS + (i++ + 1) * lukHely);
                }
            }
            //A változtatást követően a felület újraépítése
            this.Invalidate();
            // Update paints at once instead of waiting for the message loop.
            this.Update();
        }
        //**********************************************************
        // Rajzolás
        private void Form1_Paint(object sender, PaintEventArgs e)
        {
            //A használt sorok kirajzolása
            int i = 0;
            foreach (LukSor sor in sorok)
            {
                if (i++ < sordb)
                {
                    sor.Kirajzol(e.Graphics);
                }
            }

            //A színkiválasztó
            int j = 0;
            foreach (Luk luk in valaszto)
            {
                if (j++ < szindb)
                {
                    luk.Kirajzol(e.Graphics);
                }
            }

            //A következő értékelendő sor jelzése
            if (ertekeltSorok < sordb)
            {
                // Row k is drawn at FELSOELTOLAS + (k + 1) * lukHely. With k = sordb - 1 -
                // ertekeltSorok this marks the row scored next, in the gap column after the guess
                // holes.
                e.Graphics.FillEllipse(feketeEcset, 5 + lukHely * lukdb, FELSOELTOLAS + (sordb - ertekeltSorok) * lukHely, lukAtmero, lukAtmero);
            }
        }
        //**********************************************************
        // Gombok kezelése
        private void buttonErtekelj_Click(object sender, EventArgs e)
        {
            int i = 0;
            //Beolvasás: -1 jelenti, hogy a lyukban nincs elem
            int[] kitalalo = new int[MAXSZINEK];
            // Scores the lowest unscored row, so with 10 rows the first press reads row 9.
            foreach (var luk in sorok[sordb-1-ertekeltSorok].kitalaloLukak) //minden lyukból kell a tényleges színinformáció
            {
                // -1 never equals a secret colour, so an empty hole scores nothing.
                kitalalo[i++] = (luk.vanBenne) ? luk.szinSzama : -1;
            }
            //Értékelés maga
            int helyen = 0;
            int nemJoHelyen = 0;
            i = 0;
            // The secret holds distinct colours, so each secret position adds to at most one of
            // the two counts: to helyen when the guess has its colour there, else to nemJoHelyen
            // when the guess has it elsewhere. For example, secret 0,1,2,3 and guess 1,0,2,5 give
            // helyen 1 and nemJoHelyen 2, and guess 0,0,0,5 gives helyen 1 and nemJoHelyen 0.
            for (; i < lukdb; i++)
            {
                //Ha itt van azonos
                if (kitalalo[i] == feladat[i])
                {
                    helyen++;
                }
                //Egyezés keresése más helyen
                for (int j = 0; j < lukdb; j++)
                {
                    if (kitalalo[i] != feladat[i] && kitalalo[j] == feladat[i])
                    {
                        nemJoHelyen++;
                        //Egy egyezés elég
                        break;
                    }
                }
            }

            i = 0;
            for (; i < helyen; i++)
            {
                // Black marks fill the first slots and white ones follow, so the marks do not show
                // which holes matched.
                sorok[sordb - 1 - ertekeltSorok].ertekeloLukak[i].ertekelo = ertekeloTipus.helisok; //azonos helyen lévők
            }
            i = 0;
            for (; i < nemJoHelyen; i++)
            {   //csak másik helyen egyezőek
                sorok[sordb - 1 - ertekeltSorok].ertekeloLukak[i+helyen].ertekelo = ertekeloTipus.szinok; //így ez azonos helyen lévők után következik
            }
            // Incremented only after marking, because the marking above finds the row by the old
            // count.
            ertekeltSorok += 1;

            //Frissítés
            this.Invalidate();
            // Painting now lets the player see the new marks while the message box is open.
            this.Update();

            //Ellenőrzés
            if (helyen == lukdb)
            {
                MessageBox.Show("NYERTÉL!");
                buttonUjJatek_Click(null, null);
            }
            if (ertekeltSorok == sordb)
            {
                MessageBox.Show("Hát ez nem sikerült!");
                buttonUjJatek_Click(null, null);
            }
        }
        private void buttonUjJatek_Click(object sender, EventArgs e)
        {
            ertekeltSorok = 0;

            foreach (var sor in sorok)
            {
                sor.Alapba();
            }
            //Új feladat, különböző színekkel
            Random r = new Random();
            for (int i = 0; i < lukdb; i++)
            {
                bool van;
                do
                {
                    // Draws again until the colour differs from all earlier ones. This ends only
                    // while lukdb <= szindb, which the parameter dialog keeps.
                    feladat[i] = r.Next(szindb);
                    van = false;
                    for (int j = 0; j < i; j++)
                    {
                        if (feladat[j] == feladat[i])
                        {
                            van = true;
                        }
                    }
                } while (van);
            }
            this.Invalidate();
            this.Update();
        }
        //**********************************************************
        // Egyéb gombok
        private void buttonParameterek_Click(object sender, EventArgs e)
        {
            ParameterekForm paraForm = new ParameterekForm(szindb, lukdb, sordb);
            if (paraForm.ShowDialog() == DialogResult.OK)
            {
                szindb = (int)paraForm.numericUpDownSzinszam.Value;
                lukdb = (int)paraForm.numericUpDownLukszam.Value;
                sordb = (int)paraForm.numericUpDownKitalaloSorokSzama.Value;
                //A változás után újraméretezés:
                this.Form1_SizeChanged(null, null);

                //Így új játék:
                buttonUjJatek_Click(null, null);
            }
        }
        //**********************************************************
        // Egérkattintás: 1. színválasztás 2. Lyuktöltés
        private void Form1_MouseClick(object sender, MouseEventArgs e)
        {
            switch (e.Button)
            {
                case MouseButtons.Left: //2 dolgot kell vizsgálni

                    //1. színválasztás
                    if (e.Y > FELSOELTOLAS && e.Y < FELSOELTOLAS + lukAtmero) //a színválasztó sor
                    {
                        // With lukHely 28, a click at x = 65 gives (65 - 5) / 28 = 2, the third
                        // colour.
                        int kivalasztottszinIndex = (e.X - 5) / lukHely; //Kiszámolom a szín indexét
                        if (kivalasztottszinIndex < szindb) //csak a használt színek közül lehet választani
                        {
                            //Töröljük a korábbi kijelölést
                            foreach (var luk in valaszto)
                            {
                                luk.vanBenne = false;
                            }
                            //A kattintott szín lesz kijelölve
                            valaszto[kivalasztottszinIndex].vanBenne = true;
                            //Változás => Kirajzolom újra
                            this.Invalidate();
                            this.Update();
                        }
                        
                    }
                    //2. Lyuktöltés a még nem értékelt sorokban
                    if (e.Y > FELSOELTOLAS + lukHely && e.Y < FELSOELTOLAS + lukHely * (sordb + 1 - ertekeltSorok))
                    {
                        int lyukIndex = (e.X - 5) / lukHely;
                        if (lyukIndex < lukdb) //csak a kitaláló lyukakba
                        {
                            //a sor:
                            int sorIndex = (e.Y - FELSOELTOLAS) / lukHely - 1; //a választó sor alatti rész
                            //A lyukba a kijelölt szín kerül
                            int i = 0;
                            // The marked selector's position is its colour number.
                            foreach (Luk luk in valaszto)
                            {
                                if (luk.vanBenne)
                                {
                                    sorok[sorIndex].kitalaloLukak[lyukIndex].szinSzama = i;
                                    break;
                                }
                                i++;
                            }
                            sorok[sorIndex].kitalaloLukak[lyukIndex].vanBenne = true;
                            //Új rajzolási frissítés
                            this.Invalidate();
                            this.Update();
                        }
                    }
                    break;

                case MouseButtons.Right: //lyuk kiürítése
                    if (e.Y > FELSOELTOLAS + lukHely && e.Y < FELSOELTOLAS + lukHely * (sordb + 1 - ertekeltSorok)) //csak a még nem értékelt sorokban
                    {
                        int lyukindex = (e.X - 5) / lukHely;
                        if (lyukindex < lukdb)
                        {
                            //a sor:
                            int sorIndex = (e.Y - FELSOELTOLAS) / lukHely - 1; //a választó sor alatti rész
                            sorok[sorIndex].kitalaloLukak[lyukindex].vanBenne = false;
                            //Új rajzolási frissítés
                            this.Invalidate();
                            this.Update();
                        }
                    }
                    break;
            }
        }
    }
}

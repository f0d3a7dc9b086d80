/*
 * Fills a freshly created shop database with a fixed catalogue of ten categories and fifty-nine
 * products. The class is an Entity Framework database initializer, so the framework decides when
 * the database is dropped and rebuilt and calls Seed only then. Seed first builds the categories
 * in memory, then creates each product and links it to one of those category objects by looking it
 * up by its exact name. Finally it hands every product to the context; the categories reach the
 * database only through these links. The base initializer saves the context after Seed returns, so
 * nothing here calls SaveChanges.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;

namespace Webshop.Models
{
    /// <summary>
    /// Deriving from DropCreateDatabaseIfModelChanges means the database is dropped and recreated
    /// whenever the entity model no longer matches the stored schema, or when no database exists
    /// yet. Any data entered through the shop is lost on such a rebuild, and this seed data is the
    /// only content afterwards. When the model is unchanged, nothing here runs and existing rows
    /// stay as they are.
    /// </summary>
    public class SampleData : System.Data.Entity.DropCreateDatabaseIfModelChanges<WebshopEntities>
    {
        /// <summary>
        /// The context passed in belongs to the database that was just created, so it starts empty.
        /// Because the base initializer commits the context after this override returns, all the
        /// rows added here are saved together in that single commit.
        /// </summary>
        protected override void Seed(WebshopEntities context)
        {

            // These categories are never added to context.Categories directly. They are inserted
            // only because products point at them, so a category that no product referenced would
            // never be saved. Each of the ten names here is used by at least one product below.
            // The names must stay distinct, because every lookup below uses Single.
            var categories = new List<Category>
            {
                new Category { Name = "Ajándék" },
                new Category { Name = "Bizsu"},
                new Category { Name = "Barkács" },
                new Category { Name = "Dekoráció"},
                new Category { Name = "Édesség"},
                new Category { Name = "Fűrdőszobafelszerelés" },
                new Category { Name = "Konyhafelszerelés"},
                new Category { Name = "Papíráru"},
                new Category { Name = "Takarító eszközök" },
                new Category { Name = "Háztartási vegyi árú" },
            };

            // Products are added in groups by category, in the same order as the category list
            // above. The order has no effect on the lookups, since each lookup searches the whole
            // category list on its own.
            var products = new List<Product>();
            // Single compares names with plain string equality, which is case-sensitive and
            // accent-sensitive. If no category matches, or more than one does, it throws
            // InvalidOperationException. That aborts seeding, and the commit never happens. A
            // match returns the same object from the list each time, so the five products in this
            // group share one Category instance, and that category becomes a single row.
            products.Add(new Product { Name = "Ajándéktasak", Price = 150, Unit = 100, Category = categories.Single(c => c.Name == "Ajándék"), Url = "/Content/Images/Products/ajandektasak.png" });
            products.Add(new Product { Name = "Horoszkópos gravírozott üvegtömb", Price = 750, Unit = 41, Category = categories.Single(c => c.Name == "Ajándék"), Url = "/Content/Images/Products/horoszkoposuvegtomb.png" });
            products.Add(new Product { Name = "Kovácsoltvas gyertyatartó egy mécsessel", Price = 550, Unit = 12, Category = categories.Single(c => c.Name == "Ajándék"), Url = "/Content/Images/Products/kovacsoltvasgyertya.png" });
            // Products without a picture of their own point at a shared image outside the Products
            // folder, not at a file of their own. The same path is reused by several entries
            // further down.
            products.Add(new Product { Name = "Bőr hatású, ékszeres ládikó", Price = 1390, Unit = 5, Category = categories.Single(c => c.Name == "Ajándék"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Zárható humtartó", Price = 990, Unit = 4, Category = categories.Single(c => c.Name == "Ajándék"), Url = "/Content/Images/Products/zarhatohamutarto.png" });
            // The lookup for this group uses a different name from the group above. Each group's
            // string must equal the category name exactly, character for character.
            products.Add(new Product { Name = "Fülbevaló", Price = 450, Unit = 60, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/fulbevalo.png" });
            products.Add(new Product { Name = "Ezüstözött nyaklánc", Price = 690, Unit = 15, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/ezustozottnyaklanc.png" });
            products.Add(new Product { Name = "Mágneses karkötő", Price = 300, Unit = 20, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/magneseskarkoto.png" });
            products.Add(new Product { Name = "Gyűrű (állítható)", Price = 250, Unit = 50, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/allithatogyuru.png" });
            products.Add(new Product { Name = "Dobozos fülbevaló", Price = 550, Unit = 12, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/dobozosfulbevalo.png" });
            products.Add(new Product { Name = "Hosszú ezüstös nyaklánc", Price = 1390, Unit = 4, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/hosszunyaklanc.png" });
            products.Add(new Product { Name = "Fa karkötő", Price = 300, Unit = 5, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/fakarkoto.png" });
            products.Add(new Product { Name = "Merev műanyag karkötő", Price = 300, Unit = 15, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/merevmuanyagkarkoto.png" });
            products.Add(new Product { Name = "Csillogós nyaklánc, fülbevalóval", Price = 790, Unit = 5, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/nyaklancfulbevalo.png" });
            products.Add(new Product { Name = "Köves karkötő", Price = 700, Unit = 10, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/koveskarkoto.png" });
            products.Add(new Product { Name = "Köves hajcsatt", Price = 300, Unit = 5, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/kovescsatt.png" });
            products.Add(new Product { Name = "Köves hajráf", Price = 250, Unit = 10, Category = categories.Single(c => c.Name == "Bizsu"), Url = "/Content/Images/Products/koveshajraf.png" });
            // This group has six products and takes its Category from the third entry of the list.
            // Renaming a category in the list means changing every matching string in its group as
            // well.
            products.Add(new Product { Name = "Íves fém polc", Price = 1690, Unit = 2, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/ivesfempolc.png" });
            products.Add(new Product { Name = "Fa fogas", Price = 349, Unit = 3, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/fafogas.png" });
            products.Add(new Product { Name = "Kábelkötegelő", Price = 250, Unit = 10, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/kabelkotegelo.png" });
            products.Add(new Product { Name = "Kampó", Price = 300, Unit = 13, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/kampo.png" });
            products.Add(new Product { Name = "Lakat", Price = 320, Unit = 5, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/lakat.png" });
            products.Add(new Product { Name = "Ledes lámpa", Price = 390, Unit = 3, Category = categories.Single(c => c.Name == "Barkács"), Url = "/Content/Images/Products/ledlampa.png" });
            products.Add(new Product { Name = "Hűtőmágnes", Price = 290, Unit = 10, Category = categories.Single(c => c.Name == "Dekoráció"), Url = "/Content/Images/Products/hutomagnes.png" });
            products.Add(new Product { Name = "Képkeret", Price = 790, Unit = 1, Category = categories.Single(c => c.Name == "Dekoráció"), Url = "/Content/Images/Products/kepkeret.png" });
            products.Add(new Product { Name = "Mécsestartó", Price = 490, Unit = 6, Category = categories.Single(c => c.Name == "Dekoráció"), Url = "/Content/Images/Products/mecsestarto.png" });
            products.Add(new Product { Name = "Művirág", Price = 300, Unit = 46, Category = categories.Single(c => c.Name == "Dekoráció"), Url = "/Content/Images/Products/muvirag.png" });
            products.Add(new Product { Name = "Napelemes billegő dísz", Price = 490, Unit = 20, Category = categories.Single(c => c.Name == "Dekoráció"), Url = "/Content/Images/Products/napelemesbillego.png" });
            // Each entry sets the same four fields, Name, Price, Unit and Url, together with its
            // Category. Nothing in this method checks their values, so whatever is written here is
            // stored as given.
            products.Add(new Product { Name = "Molly csokis szelet, rumos diós, 26g", Price = 35, Unit = 60, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/Products/molly.png" });
            products.Add(new Product { Name = "Macera csokis szelet, 30g", Price = 50, Unit = 48, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/Products/macera.png" });
            products.Add(new Product { Name = "Tuvana desszert 180g", Price = 590, Unit = 3, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Aro kakaós nápolyi", Price = 340, Unit = 6, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Milka táblacsoki", Price = 240, Unit = 88, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/Products/milka.png" });
            products.Add(new Product { Name = "Milka Wafellini", Price = 90, Unit = 50, Category = categories.Single(c => c.Name == "Édesség"), Url = "/Content/Images/Products/milkaw.png" });
            // The lookup string must contain the same letters as the list entry, including the ű
            // in the first word. If only one side were changed, Single would find no match and
            // seeding would fail.
            products.Add(new Product { Name = "Csúszásgátló fűrdőkádba", Price = 790, Unit = 7, Category = categories.Single(c => c.Name == "Fűrdőszobafelszerelés"), Url = "/Content/Images/Products/csuszasgatlo.png" });
            products.Add(new Product { Name = "Fogkefetartó", Price = 300, Unit = 4, Category = categories.Single(c => c.Name == "Fűrdőszobafelszerelés"), Url = "/Content/Images/Products/fogkefetarto.png" });
            products.Add(new Product { Name = "Fogkefe-fogkrém tartó", Price = 299, Unit = 16, Category = categories.Single(c => c.Name == "Fűrdőszobafelszerelés"), Url = "/Content/Images/Products/fogkefefogkremtarto.png" });
            products.Add(new Product { Name = "Fűrdőszobai tároló, műanyag 19x9x12 cm", Price = 480, Unit = 1, Category = categories.Single(c => c.Name == "Fűrdőszobafelszerelés"), Url = "/Content/Images/Products/furdoszobaitarolo.png" });
            products.Add(new Product { Name = "Fűrdőszobaszőnyeg, 60x40 cm", Price = 990, Unit = 1, Category = categories.Single(c => c.Name == "Fűrdőszobafelszerelés"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Asztalteritő", Price = 890, Unit = 1, Category = categories.Single(c => c.Name == "Konyhafelszerelés"), Url = "/Content/Images/Products/asztalterito.png" });
            products.Add(new Product { Name = "Befőttesüveg nyitó", Price = 200, Unit = 6, Category = categories.Single(c => c.Name == "Konyhafelszerelés"), Url = "/Content/Images/Products/befottesuvegnyito.png" });
            products.Add(new Product { Name = "Citromfacsaró", Price = 300, Unit = 9, Category = categories.Single(c => c.Name == "Konyhafelszerelés"), Url = "/Content/Images/Products/citromfacsaro.png" });
            products.Add(new Product { Name = "Cukorszóró", Price = 349, Unit = 5, Category = categories.Single(c => c.Name == "Konyhafelszerelés"), Url = "/Content/Images/Products/cukorszoro.png" });
            products.Add(new Product { Name = "Edényszárító műanyag", Price = 1200, Unit = 4, Category = categories.Single(c => c.Name == "Konyhafelszerelés"), Url = "/Content/Images/Products/edenyszarito.png" });
            // The Papíráru group has five products, and its category name has an accented letter
            // that must match the list entry exactly.
            products.Add(new Product { Name = "Papírtörlő", Price = 230, Unit = 18, Category = categories.Single(c => c.Name == "Papíráru"), Url = "/Content/Images/Products/papirtorlo.png" });
            products.Add(new Product { Name = "Papírzsebkendő 100db", Price = 80, Unit = 60, Category = categories.Single(c => c.Name == "Papíráru"), Url = "/Content/Images/Products/papirzsebkendo.png" });
            products.Add(new Product { Name = "Papírzsebkendő 10x10db", Price = 220, Unit = 61, Category = categories.Single(c => c.Name == "Papíráru"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Szalvéta, 28x28 cm, 50db", Price = 100, Unit = 5, Category = categories.Single(c => c.Name == "Papíráru"), Url = "/Content/Images/Products/szalveta.png" });
            products.Add(new Product { Name = "WC papír 24 tekrcses", Price = 850, Unit = 84, Category = categories.Single(c => c.Name == "Papíráru"), Url = "/Content/Images/Products/wcpapir.png" });
            products.Add(new Product { Name = "Cérnakesztyű", Price = 290, Unit = 12, Category = categories.Single(c => c.Name == "Takarító eszközök"), Url = "/Content/Images/Products/cernakesztyu.png" });
            products.Add(new Product { Name = "Felmosófej", Price = 270, Unit = 10, Category = categories.Single(c => c.Name == "Takarító eszközök"), Url = "/Content/Images/Products/felmosofej.png" });
            products.Add(new Product { Name = "Felmosóvödör", Price = 500, Unit = 10, Category = categories.Single(c => c.Name == "Takarító eszközök"), Url = "/Content/Images/Products/felmosovodor.png" });
            products.Add(new Product { Name = "Gumikesztyű", Price = 320, Unit = 10, Category = categories.Single(c => c.Name == "Takarító eszközök"), Url = "/Content/Images/noimage.png" });
            products.Add(new Product { Name = "Partvisfej", Price = 590, Unit = 1, Category = categories.Single(c => c.Name == "Takarító eszközök"), Url = "/Content/Images/Products/partvisfej.png" });
            // The last category name contains spaces and accents. Single matches the whole string,
            // so the lookup fails if a space or an accent differs from the list entry.
            products.Add(new Product { Name = "Cillit Bang konyhai tisztító 1L", Price = 640, Unit = 6, Category = categories.Single(c => c.Name == "Háztartási vegyi árú"), Url = "/Content/Images/Products/cilitbang.png" });
            products.Add(new Product { Name = "Clorox fehérítő 1L", Price = 350, Unit = 1, Category = categories.Single(c => c.Name == "Háztartási vegyi árú"), Url = "/Content/Images/Products/clorox.png" });
            products.Add(new Product { Name = "Csodaszóda tisztítószer 500g", Price = 240, Unit = 126, Category = categories.Single(c => c.Name == "Háztartási vegyi árú"), Url = "/Content/Images/Products/csodaszoda.png" });
            products.Add(new Product { Name = "Vanish folteltávolító 1L", Price = 600, Unit = 4, Category = categories.Single(c => c.Name == "Háztartási vegyi árú"), Url = "/Content/Images/Products/vanish.png" });
            products.Add(new Product { Name = "Lorin folyékony szappan 500ml", Price = 260, Unit = 10, Category = categories.Single(c => c.Name == "Háztartási vegyi árú"), Url = "/Content/Images/Products/lorin.png" });


            // Adding a product makes the context track it. The context also tracks the Category
            // object it refers to, if that object is not tracked yet, and marks both as new. That
            // is how all ten categories get inserted, each once, even though they are shared by
            // several products. When the base initializer saves the context, the categories and
            // products are written in that one save.
            products.ForEach(p => context.Products.Add(p));
        }
    }
}

/*
 * Maps the client-side entities (users, clients, hazard substances, articles and shipping papers)
 * to a database through an Entity Framework DbContext that reads its connection string from the
 * app configuration. One static instance is created lazily by GetInstance and replaced by Refresh,
 * so callers share one change tracker. Writes are gated by the static PersistantData flag, which
 * both the static Save and the overridden SaveChanges check. OnModelCreating sets the foreign
 * keys, self-referencing hierarchies and many-to-many links that naming conventions alone would
 * not produce.
 */
namespace TELTATRA.PELSALIA.Base
{
    using TELTATRA.PELSALIA.Base.App;
    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.Base.Common;
    using TELTATRA.PELSALIA.Services.Config;
    using System.Data.Entity;
    using System.Data.SqlClient;

    public class ClientDataContext : DbContext
    {
        // Singleton
        private static ClientDataContext instance = null;

        /// <summary>
        /// When false, Save and SaveChanges write nothing, so edits exist only in the tracked
        /// entities in memory.
        /// </summary>
        public static bool PersistantData = true;
        public static string DATABASE_NAME = "OBDALIO_CLIENT";

        public DbSet<User> Users { get; set; }

        public DbSet<Person> Persons { get; set; }
        public DbSet<Address> Addresses { get; set; }
        public DbSet<Client.Client> Clients { get; set; }

        public DbSet<HazardPhraseAttributeString> HazardPhraseAttributeStrings { get; set; }
        public DbSet<HazardPhrase> HazardPhrases { get; set; }
        public DbSet<PrecautionaryPhraseAttributeString> PrecautionaryPhraseAttributeStrings { get; set; }
        public DbSet<PrecautionaryPhrase> PrecautionaryPhrases { get; set; }
        public DbSet<GhsPictogram> GhsPictograms { get; set; }
        public DbSet<HazardSubstanceItem> HazardSubstanceItems { get; set; }
        public DbSet<TransportationProperty> TransportationProperties { get; set; }
        public DbSet<Packaging> Packagings { get; set; }
        public DbSet<ArticleItem> ArticleItems { get; set; }
        public DbSet<Dimension> Sizes3D { get; set; }
        public DbSet<CargoContainer> CargoContainers { get; set; }

        public DbSet<ShippingPaperPackingCertificate> ShippingPaperPackingCertificates { get; set; }
        public DbSet<ShippingPaperRoad> ShippingPapersRoad { get; set; }
        public DbSet<ShippingPaperRail> ShippingPapersRail { get; set; }
        public DbSet<ShippingPaperSea> ShippingPapersSea { get; set; }
        public DbSet<ShippingPaperAir> ShippingPapersAir { get; set; }

        public DbSet<LanguageStringClient4> LanguageStrings { get; set; }
        public DbSet<QuantitySet> QuantitySets { get; set; }
        

        /// <summary>
        /// The connection string is fetched from the configuration each time a context is
        /// constructed, including on Refresh.
        /// </summary>
        public ClientDataContext()
            : base(Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString)
        {
        }

        public static void Initialize()
        {
            // Unlike Refresh, this overwrites the current instance without disposing it.
            instance = new ClientDataContext();
        }

        public static ClientDataContext GetInstance()
        {
            // Lazy creation: the first caller builds the context, and later callers get the same
            // object.
            if (instance == null) Initialize();
            return instance;
        }

        public static void Refresh()
        {
            // The old context is disposed before replacing it, so entities it loaded are no longer
            // tracked by the new instance and must be reloaded or attached before saving.
            if (instance != null) instance.Dispose();
            instance = new ClientDataContext();
        }
        
        public static void Save()
        {
            if (PersistantData) GetInstance().SaveChanges();
        }

        public override int SaveChanges()
        {
            // Returning 0 reports that no rows were written. Pending changes stay in the change
            // tracker and are written by the first call made after the flag turns true.
            if (PersistantData) 
                return base.SaveChanges();
            else
                return 0;
        }        

        protected override void OnModelCreating(DbModelBuilder modelBuilder)
        {
            // Each of the four required references is a plain foreign key with no back navigation.
            // Because cascade is off, deleting the referenced row fails while a Client still
            // points to it, instead of deleting the Client.
            modelBuilder.Entity<Client.Client>().HasRequired(e => e.Name).WithMany().HasForeignKey(e => e.NameId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Client.Client>().HasRequired(e => e.Description).WithMany().HasForeignKey(e => e.DescriptionId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Client.Client>().HasRequired(e => e.OwnerAdress).WithMany().HasForeignKey(e => e.OwnerAdressId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Client.Client>().HasRequired(e => e.ContactPerson).WithMany().HasForeignKey(e => e.ContactPersonId).WillCascadeOnDelete(false);
                
            // TechnicalName and AlternativeProperShippingName follow the same non-cascading
            // pattern as the Client references above.
            modelBuilder.Entity<TransportationProperty>().HasRequired(e => e.TechnicalName).WithMany().HasForeignKey(e => e.TechnicalNameId).WillCascadeOnDelete(false);
            modelBuilder.Entity<TransportationProperty>().HasRequired(e => e.AlternativeProperShippingName).WithMany().HasForeignKey(e => e.AlternativeProperShippingNameId).WillCascadeOnDelete(false);

            // Self-referencing hierarchy: a child stores its parent in the nullable
            // ParentArticleItemId, and top-level items leave it null.
            modelBuilder.Entity<ArticleItem>().HasMany(ai => ai.ChildArticleItems).WithOptional().HasForeignKey(ai => ai.ParentArticleItemId);
            modelBuilder.Entity<ArticleItem>().HasRequired(e => e.Description1).WithMany().HasForeignKey(e => e.Description1Id).WillCascadeOnDelete(false);
            modelBuilder.Entity<ArticleItem>().HasRequired(e => e.Description2).WithMany().HasForeignKey(e => e.Description2Id).WillCascadeOnDelete(false);
            modelBuilder.Entity<ArticleItem>().HasRequired(e => e.ExpiringTimePeriodString).WithMany().HasForeignKey(e => e.ExpiringTimePeriodStringId).WillCascadeOnDelete(false);
            
           
            modelBuilder.Entity<HazardSubstanceItem>().HasRequired(e => e.Name).WithMany().HasForeignKey(e => e.NameId).WillCascadeOnDelete(false);
            modelBuilder.Entity<HazardSubstanceItem>().HasRequired(e => e.Quantities).WithMany().HasForeignKey(e => e.QuantitiesId).WillCascadeOnDelete(false);
            // Many-to-many with navigations on both sides, so Entity Framework creates a join
            // table by convention; the next two lines do the same for precautionary phrases and
            // pictograms.
            modelBuilder.Entity<HazardSubstanceItem>().HasMany(hs => hs.HazardPhrases).WithMany(hp => hp.HazardSubstances);
            modelBuilder.Entity<HazardSubstanceItem>().HasMany(hs => hs.PrecautionaryPhrases).WithMany(pp => pp.HazardSubstances);
            modelBuilder.Entity<HazardSubstanceItem>().HasMany(hs => hs.GhsPictograms).WithMany(gp => gp.HazardSubstances);
            // Same parent/child pattern as ArticleItem, using ParentHazardSubstanceItemId.
            modelBuilder.Entity<HazardSubstanceItem>().HasMany(hsi => hsi.HazardSubstanceItems).WithOptional().HasForeignKey(hsi => hsi.ParentHazardSubstanceItemId);

            // Required with a back collection and no explicit cascade setting, so the Entity
            // Framework convention for required relationships deletes a phrase's attribute strings
            // together with the phrase.
            modelBuilder.Entity<HazardPhraseAttributeString>().HasRequired(hpas => hpas.HazardPhrase).WithMany(hs => hs.HazardPhraseAttributes);
            modelBuilder.Entity<PrecautionaryPhraseAttributeString>().HasRequired(ppas => ppas.PrecautionaryPhrase).WithMany(ps => ps.PrecautionaryPhraseAttributes);

            modelBuilder.Entity<ShippingPaperRoad>().HasRequired(e => e.Name).WithMany().HasForeignKey(e => e.NameId).WillCascadeOnDelete(false);
            modelBuilder.Entity<ShippingPaperRoad>().HasRequired(e => e.Description).WithMany().HasForeignKey(e => e.DescriptionId).WillCascadeOnDelete(false);
            // Title is optional, unlike Name and Description, so TitleId can be null.
            modelBuilder.Entity<ShippingPaperRoad>().HasOptional(e => e.Title).WithMany().HasForeignKey(e => e.TitleId).WillCascadeOnDelete(false);
            // ArticleItem has a separate nullable key for each kind of shipping paper, so an item
            // can be linked to a road, rail, sea or air paper independently.
            modelBuilder.Entity<ShippingPaperRoad>().HasMany(spi => spi.ArticleItems).WithOptional().HasForeignKey(spi => spi.ShippingPaperRoadId);

            modelBuilder.Entity<ShippingPaperRail>().HasMany(spi => spi.ArticleItems).WithOptional().HasForeignKey(spi => spi.ShippingPaperRailId);
            modelBuilder.Entity<ShippingPaperSea>().HasMany(spi => spi.ArticleItems).WithOptional().HasForeignKey(spi => spi.ShippingPaperSeaId);
            modelBuilder.Entity<ShippingPaperAir>().HasMany(spi => spi.ArticleItems).WithOptional().HasForeignKey(spi => spi.ShippingPaperAirId);

        }
    }
}

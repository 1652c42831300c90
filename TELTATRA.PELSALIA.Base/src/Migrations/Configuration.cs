/*
 * Entity Framework migrations setup for ClientDataContext: automatic migrations are switched on,
 * and the seed step, run after migrating, adds no data.
 */
namespace TELTATRA.PELSALIA.Base.Migrations {
    using System.Data.Entity;
    using System.Data.Entity.Migrations;

    internal sealed class Configuration : DbMigrationsConfiguration<ClientDataContext> {
        public Configuration() {
            AutomaticMigrationsEnabled = true;
        }

        protected override void Seed(ClientDataContext context) {
        }
    }
}

/*
 * Builds NHibernate mappings in code by convention and compiles them into one HbmMapping. Only the
 * types in Entities are mapped, and each of the 18 gets an explicit key. Thirteen keys go through
 * Key: three use identity generation and ten use assigned values. Five types get composite keys
 * instead, and BestelOrderDetail also gets a read-only many-to-one to its header that shares two
 * of its key columns.
 */
using System;
using System.Linq.Expressions;
using NHibernate.Cfg.MappingSchema;
using NHibernate.Mapping.ByCode;
using Prinevia.EasyWork.Business.Models;

namespace Prinevia.EasyWork.Business.Mappings
{
    /// <summary>
    /// NHibernate mappings of the entities in Models: table = class name, column = property name.
    /// The caller adds them to its Configuration: cfg.AddMapping(EntityMappings.Create()).
    /// </summary>
    public static class EntityMappings
    {
        /// <summary>
        /// Both IsEntity and CompileMappingFor read this array, so a type is mapped only when it is
        /// listed here, and each type listed is given a key below.
        /// </summary>
        static readonly Type[] Entities = { typeof(ArtikelStam), typeof(ArtikelgroepStam), typeof(ArtikelVrrdGeg), typeof(ArtikelInkoop),
            typeof(AtlSoortOrder), typeof(AVastGeg), typeof(Bdrnaam), typeof(BestelOrderHeader), typeof(BestelOrderDetail), typeof(Kenteken),
            typeof(RaiVastGeg), typeof(RelAdres), typeof(RelKlanten), typeof(RelKlantsrt), typeof(RelLeveranciers), typeof(RelLeversrt),
            typeof(Relaties), typeof(VoorCorDetail) };

        public static HbmMapping Create()
        {
            var m = new ConventionModelMapper();
            // Replaces the convention's entity test, so a type counts as an entity only if it is
            // in Entities.
            m.IsEntity((t, declared) => Array.IndexOf(Entities, t) >= 0);
            // With Identity, the database creates the key on insert, and NHibernate reads it back
            // after inserting these three types.
            Key(m, (ArtikelStam x) => x.art_InternArtikelnr, Generators.Identity);
            Key(m, (Relaties x) => x.rel_InternRelatienr, Generators.Identity);
            Key(m, (RelAdres x) => x.adr_InternAdresnr, Generators.Identity);
            // No generator is passed, so Key falls back to Assigned, and the code must set these
            // keys before saving.
            Key(m, (ArtikelgroepStam x) => x.artg_Artikelgroep);
            Key(m, (AtlSoortOrder x) => x.atlso_Internnr);
            Key(m, (AVastGeg x) => x.cfg_Key);
            Key(m, (Bdrnaam x) => x.bdr_Filiaalnr);
            Key(m, (Kenteken x) => x.ken_GUID);
            Key(m, (RaiVastGeg x) => x.rai_Leveranciernr);
            Key(m, (RelKlanten x) => x.kla_Klantnr);
            Key(m, (RelKlantsrt x) => x.klas_Kodeklantsrt);
            Key(m, (RelLeveranciers x) => x.lev_Leveranciernr);
            Key(m, (RelLeversrt x) => x.levs_Kodeleversrt);
            // Composite keys list their properties in order, and NHibernate identifies a row only
            // by all of them together.
            m.Class<ArtikelVrrdGeg>(c => c.ComposedId(k => { k.Property(x => x.avr_Filiaalnr); k.Property(x => x.avr_InternArtikelnr); }));
            m.Class<ArtikelInkoop>(c => c.ComposedId(k => { k.Property(x => x.arti_InternArtikelnr); k.Property(x => x.arti_Levnr); }));
            m.Class<BestelOrderHeader>(c => c.ComposedId(k => { k.Property(x => x.bo_Filiaalnr); k.Property(x => x.bo_Ordernr); }));
            m.Class<VoorCorDetail>(c => c.ComposedId(k => { k.Property(x => x.vcd_Filiaalnr); k.Property(x => x.vcd_Correctienr); k.Property(x => x.vcd_Regelnr); }));
            m.Class<BestelOrderDetail>(c =>
            {
                c.ComposedId(k => { k.Property(x => x.bod_Filiaalnr); k.Property(x => x.bod_Ordernr); k.Property(x => x.bod_InternRegelnr); });
                c.ManyToOne(x => x.BestelOrderHeader, r =>
                {
                    // The join reuses the detail's own key columns, bod_Filiaalnr then
                    // bod_Ordernr, matching the header's key order of Filiaalnr then Ordernr.
                    r.Columns(a => a.Name("bod_Filiaalnr"), a => a.Name("bod_Ordernr"));
                    // Turning off Insert and Update makes the reference read-only. These columns
                    // are already written through the composite id, and mapping them twice for
                    // writing would make NHibernate repeat the columns in its SQL.
                    r.Insert(false);
                    r.Update(false);
                    // NoLazy loads the header together with each detail instead of through a
                    // proxy.
                    r.Lazy(LazyRelation.NoLazy);
                });
            });
            // Only the listed types are compiled, giving one HbmMapping to pass to cfg.AddMapping.
            return m.CompileMappingFor(Entities);
        }

        /// <summary>
        /// Maps T's single id property from the expression, using Assigned when no generator is
        /// given. For example, Key(m, (Kenteken x) =&gt; x.ken_GUID) gives an assigned key on
        /// ken_GUID.
        /// </summary>
        static void Key<T, TKey>(ModelMapper m, Expression<Func<T, TKey>> id, IGeneratorDef generator = null) where T : class
        {
            m.Class<T>(c => c.Id(id, i => i.Generator(generator ?? Generators.Assigned)));
        }
    }
}

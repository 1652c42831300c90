/*
 * Maps a TransportMode to one of four shipping paper classes for type lookup, creation, loading by
 * id and listing. Results are returned through the IShippingPaper interface. Any mode not matched
 * explicitly falls back to the road variant.
 */
using System;
using System.Collections.Generic;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class ShippingPapers
    {
        /// <summary>
        /// Returns the concrete class for a mode, e.g. for dynamic creation or type checks; an
        /// unlisted mode yields ShippingPaperRoad.
        /// </summary>
        public static Type GetType(TransportMode TransportMode)
        {
            switch (TransportMode)
            {
                case TransportMode.Road: return typeof(ShippingPaperRoad);
                case TransportMode.Rail: return typeof(ShippingPaperRail);
                case TransportMode.Sea: return typeof(ShippingPaperSea);
                case TransportMode.Air: return typeof(ShippingPaperAir);
                default: return typeof(ShippingPaperRoad);
            }
        }

        public static IShippingPaper GetNew(TransportMode TransportMode)
        {
            switch (TransportMode)
            {
                case TransportMode.Road: return ShippingPaperRoad.GetNew();
                case TransportMode.Rail: return ShippingPaperRail.GetNew();
                case TransportMode.Sea: return ShippingPaperSea.GetNew();
                case TransportMode.Air: return ShippingPaperAir.GetNew();
                default: return ShippingPaperRoad.GetNew();
            }
        }

        /// <summary>
        /// Loads by id from the class that matches the mode; the id is looked up only in that
        /// class's store.
        /// </summary>
        public static IShippingPaper Get(int ShippingPaperId, TransportMode TransportMode)
        {
            switch (TransportMode)
            {
                case TransportMode.Road: return ShippingPaperRoad.Get(ShippingPaperId);
                case TransportMode.Rail: return ShippingPaperRail.Get(ShippingPaperId);
                case TransportMode.Sea: return ShippingPaperSea.Get(ShippingPaperId);
                case TransportMode.Air: return ShippingPaperAir.Get(ShippingPaperId);
                default: return ShippingPaperRoad.Get(ShippingPaperId);
            }
        }

        /// <summary>
        /// Tests Air, Sea and Rail in that order with IsAssignableFrom, so a type derived from one
        /// of them also matches. Every other type, including unrelated ones, is loaded as a road
        /// paper.
        /// </summary>
        public static IShippingPaper Get(int ShippingPaperId, Type ShippingPaperType)
        {
            if (typeof(ShippingPaperAir).IsAssignableFrom(ShippingPaperType)) return ShippingPaperAir.Get(ShippingPaperId);
            if (typeof(ShippingPaperSea).IsAssignableFrom(ShippingPaperType)) return ShippingPaperSea.Get(ShippingPaperId);
            if (typeof(ShippingPaperRail).IsAssignableFrom(ShippingPaperType)) return ShippingPaperRail.Get(ShippingPaperId);
            return ShippingPaperRoad.Get(ShippingPaperId);
        }

        public static List<IShippingPaper> GetList(TransportMode TransportMode)
        {
            // This empty list is always replaced, because every branch, including default, assigns
            // a new list.
            var shippingPapers = new List<IShippingPaper>();
            switch (TransportMode)
            {
                // Road shares its branch with default, so unknown modes list road papers.
                case TransportMode.Road:
                default:
                    // ConvertAll copies into a List<IShippingPaper>, since a list of the concrete
                    // type cannot be returned as a list of the interface.
                    shippingPapers = ShippingPaperRoad.GetList().ConvertAll<IShippingPaper>((shippingPaper) => shippingPaper);
                    break;
                case TransportMode.Rail:
                    shippingPapers = ShippingPaperRail.GetList().ConvertAll<IShippingPaper>((shippingPaper) => shippingPaper);
                    break;
                case TransportMode.Sea:
                    shippingPapers = ShippingPaperSea.GetList().ConvertAll<IShippingPaper>((shippingPaper) => shippingPaper);
                    break;
                case TransportMode.Air:
                    shippingPapers = ShippingPaperAir.GetList().ConvertAll<IShippingPaper>((shippingPaper) => shippingPaper);
                    break;
            }
            return shippingPapers;
        }
    }
}

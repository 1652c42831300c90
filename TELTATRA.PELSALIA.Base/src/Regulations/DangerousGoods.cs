/*
 * Maps a transport mode to its own dangerous-good entity type and sends lookups by ID or UN number
 * to that type, falling back to road for modes outside the switch. GetEquivalent finds the entry
 * in a target mode that matches a good from another mode. It takes the target mode's entries with
 * the same UN number and narrows them step by step: by packing group, then by classification code
 * between road and rail, by wording for two UN numbers, or by labels, and last by how similar the
 * English proper shipping names are.
 */
using TELTATRA.PELSALIA.Base.Client;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace TELTATRA.PELSALIA.Base.Regulations
{

    public class DangerousGoods
    {
        public static Type GetType(TransportMode TransportMode)
        {
            switch (TransportMode)
            {
                case TransportMode.Road:
                    return typeof(DangerousGoodRoad);
                case TransportMode.Rail:
                    return typeof(DangerousGoodRail);
                case TransportMode.Sea:
                    return typeof(DangerousGoodSea);
                case TransportMode.Air:
                    return typeof(DangerousGoodAir);
                default:
                    return typeof(DangerousGoodRoad);
            }
        }

        public static IDangerousGood Get(int DangerousGoodId, TransportMode TransportMode)
        {
            switch (TransportMode)
            {
                case TransportMode.Road:
                    return DangerousGoodRoad.Get(DangerousGoodId);
                case TransportMode.Rail:
                    return DangerousGoodRail.Get(DangerousGoodId);
                case TransportMode.Sea:
                    return DangerousGoodSea.Get(DangerousGoodId);
                case TransportMode.Air:
                    return DangerousGoodAir.Get(DangerousGoodId);
                default:
                    return DangerousGoodRoad.Get(DangerousGoodId);
            }
        }

        /// <summary>
        /// Checks run from Air to Sea to Rail, so a type derived from one of these resolves to the
        /// first base it matches. Any other type, or null (IsAssignableFrom returns false for
        /// null), falls through to road.
        /// </summary>
        public static IDangerousGood Get(int DangerousGoodId, Type DangerousGoodType)
        {
            if (typeof(DangerousGoodAir).IsAssignableFrom(DangerousGoodType))
            {
                return DangerousGoodAir.Get(DangerousGoodId);
            } else if (typeof(DangerousGoodSea).IsAssignableFrom(DangerousGoodType))
            {
                return DangerousGoodSea.Get(DangerousGoodId);
            } else if (typeof(DangerousGoodRail).IsAssignableFrom(DangerousGoodType))
            {
                return DangerousGoodRail.Get(DangerousGoodId);
            } else
            {
                return DangerousGoodRoad.Get(DangerousGoodId);
            }
        }

        /// <summary>
        /// Modes the switch does not list leave the list empty.
        /// </summary>
        public static List<IDangerousGood> GetList(string UnNumber, TransportMode TransportMode)
        {
            List<IDangerousGood> list = new List<IDangerousGood>();

            Dictionary<string, object> parameters = new Dictionary<string, object>() {
                { "UnNumber", UnNumber }
            };

            switch (TransportMode)
            {
                case TransportMode.Road:
                    list = EntityObject<DangerousGoodRoad>.GetList(parameters).ConvertAll<IDangerousGood>(dangerousGood => dangerousGood);
                    break;
                case TransportMode.Rail:
                    list = EntityObject<DangerousGoodRail>.GetList(parameters).ConvertAll<IDangerousGood>(dangerousGood => dangerousGood);
                    break;
                case TransportMode.Sea:
                    list = EntityObject<DangerousGoodSea>.GetList(parameters).ConvertAll<IDangerousGood>(dangerousGood => dangerousGood);
                    break;
                case TransportMode.Air:
                    list = EntityObject<DangerousGoodAir>.GetList(parameters).ConvertAll<IDangerousGood>(dangerousGood => dangerousGood);
                    break;
            }

            return list;
        }

        public static IDangerousGood GetEquivalent(IDangerousGood SourceDangerousGood, TransportMode TargetTransportMode)
        {
            List<IDangerousGood> list = GetList(SourceDangerousGood.UnNumber, TargetTransportMode);

            // With no candidates there is no equivalent. A single candidate is returned without
            // any further check, even if its packing group differs.
            if (list.Count == 0) return null;
            if (list.Count == 1) return list[0];

            //choose by packing group
            if (!string.IsNullOrEmpty(SourceDangerousGood.PackingGroup) && !string.IsNullOrEmpty(list[0].PackingGroup))
                list = list.Where(item => item.PackingGroup == SourceDangerousGood.PackingGroup).ToList();

            if (list.Count() > 1)
            {
                //choose by classification code
                if (!string.IsNullOrEmpty((SourceDangerousGood as DangerousGoodRoad)?.ClassificationCode)
                        && TargetTransportMode == TransportMode.Rail)
                {
                    list = list.Where(item => ((DangerousGoodRail)item).ClassificationCode == ((DangerousGoodRoad)SourceDangerousGood).ClassificationCode).ToList();
                }

                else if (!string.IsNullOrEmpty((SourceDangerousGood as DangerousGoodRail)?.ClassificationCode)
                        && TargetTransportMode == TransportMode.Road)
                {
                    list = list.Where(item => ((DangerousGoodRoad)item).ClassificationCode == ((DangerousGoodRail)SourceDangerousGood).ClassificationCode).ToList();
                } else
                {
                    if ((SourceDangerousGood.UnNumber == "3091") || (SourceDangerousGood.UnNumber == "3481"))
                    {
                        //for these exceptional cases look for same "lithium batteries" 
                        //e.g. lithium batteries (eg. "had to be packed alone" or "has been packed with, has been contained in")

                        if (SourceDangerousGood.ProperShippingNameEnglish.ToLower().Contains(" in "))
                        {
                            list = list.Where(item => item.ProperShippingNameEnglish.ToLower().Contains(" in ")).ToList();
                        } else
                        {
                            list = list.Where(item => item.ProperShippingNameEnglish.ToLower().Contains(" with ")).ToList();
                        }
                    } else
                    {
                        // Labels are compared after trimming and removing spaces, so "3 + 6.1"
                        // matches "3+6.1".
                        list = list.Where(item => item.Labels.Trim().Replace(" ", string.Empty)
                            == SourceDangerousGood.Labels.Trim().Replace(" ", string.Empty)).ToList();
                    }
                }
            }

            if (list.Count == 0)
                return null;

            if (list.Count() == 1)
                return list[0];
                         
            //if more than one item remains, choose by most similar English proper shipping name (UN Relevant)
            IDangerousGood bestMatch = null;
            // Starting at zero with a >= comparison means the first candidate is always taken, and
            // a later candidate replaces it on an equal or higher count. Ties therefore go to the
            // later one.
            int lastBestMatchCount = 0;
            foreach (IDangerousGood item in list)
            {
                string pattern = item.ProperShippingNameEnglish.ToLowerInvariant().Replace("(", string.Empty).Replace(")", string.Empty);
                
                // The candidate's name, lowercased and without parentheses, is split on spaces,
                // and each word becomes an escaped lookahead group. For "lithium metal batteries"
                // that gives one group each for "lithium", "metal" and "batteries".
                Regex regex = new Regex(string.Join(string.Empty, pattern.Split(' ').Select(item1 => "(?=.*(" + Regex.Escape(item1) + "))*").ToArray()));
                // The score is the number of groups with a non-empty value after matching against
                // the source's lowercased English name.
                int matchCount = regex.Match(SourceDangerousGood.ProperShippingNameEnglish.ToLowerInvariant()).Groups.OfType<System.Text.RegularExpressions.Group>().Count(item3 => !string.IsNullOrEmpty(item3.Value));
                if (matchCount >= lastBestMatchCount)
                {
                    lastBestMatchCount = matchCount;
                    bestMatch = item;
                }
            }

            if (bestMatch != null)
                return bestMatch;

            if (list.Count >= 1)
                return list[0];
            //still not found? We are out of luck then - return null.

            return null;
        }
    }
}

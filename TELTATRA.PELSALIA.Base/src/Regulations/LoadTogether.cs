/*
 * Decides whether dangerous-goods articles may be loaded together by road or rail, and produces
 * both a pass/fail result and readable conflict messages. The two set checks clear
 * ConflictMessages and then run the pair check. One covers every pair in ArticleItemsToCheck, the
 * other checks a new article against each listed one. The pair check only looks at items that are
 * dangerous goods for the chosen mode and have non-empty packaging, and it dispatches by
 * TransportMode. Road and rail share one routine: it reads ADR or RID chart and message tables,
 * maps each label pair to a chart cell, and turns the cell's signs into messages built with
 * string.Format.
 */
using TELTATRA.PELSALIA.Base.Client;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class LoadTogether
    {
        /// <summary>
        /// The public checks only read this set; Check(ArticleItem) never adds the new article to
        /// it.
        /// </summary>
        public IList<ArticleItem> ArticleItemsToCheck { get; set; } = new List<ArticleItem>();
        /// <summary>
        /// Chooses the ADR or RID tables and is passed to every ArticleItem query, so it must be
        /// set before any Check call.
        /// </summary>
        public TransportMode TransportMode { get; set; }
        // check erstellt folgende list of conflict messages
        public List<string> ConflictMessages { get; protected set; } = new List<string>();

        #region constructors

        public LoadTogether()
            : base()
        {
        }

        #endregion

        #region methods

        // vorhandenes Set auf Konflikte prüfen
        public bool Check()
        {
            bool isOk = true;
            // Each run starts a new list, so messages from an earlier run are dropped rather than
            // merged.
            this.ConflictMessages = new List<string>();

            // i stops one short because its partner j starts at i + 1. With three items the pairs
            // are (0,1), (0,2) and (1,2). An empty or one-item set checks no pair and returns
            // true.
            for (int i = 0; i < ArticleItemsToCheck.Count - 1; i++)
                for (int j = i + 1; j < ArticleItemsToCheck.Count; j++)
                {
                    // &= does not short-circuit, so every pair is still checked after a failure
                    // and all of their messages are collected.
                    isOk &= this.Check(ArticleItemsToCheck[i], ArticleItemsToCheck[j]);
                }
            return isOk;
        }

        // neuen Artikel gegen vorhandenes Set auf Konflikte prüfen
        public bool Check(ArticleItem NewArticleItem)
        {
            bool isOk = true;
            this.ConflictMessages = new List<string>();

            // An empty set gives true. The result is false if the new article conflicts with any
            // listed item.
            foreach (ArticleItem myArticleItemToCheck in ArticleItemsToCheck)
                isOk &= this.Check(NewArticleItem, myArticleItemToCheck);

            return isOk;
        }

        // 2 vorhandene Artikel auf Konflikte prüfen
        public bool Check(ArticleItem ItemA, ArticleItem ItemB)
        {
            // A pair where either side is not a dangerous good for this mode, or has empty
            // packaging, always passes. Unlike the set checks, this overload does not clear
            // ConflictMessages, so calling it directly appends to the existing list.
            if (ItemA.IsSubjectOfDangerousGood(TransportMode) && !ItemA.Packaging.IsEmpty &&
                ItemB.IsSubjectOfDangerousGood(TransportMode) && !ItemB.Packaging.IsEmpty)
            {
                // Road and Rail share one chart routine. A TransportMode value that no case
                // handles falls through to true.
                switch (TransportMode)
                {
                    case TransportMode.Road:
                    case TransportMode.Rail:
                        return CheckRoadOrRail(ItemA, ItemB);
                    case TransportMode.Sea:
                        return CheckSea(ItemA, ItemB);
                    case TransportMode.Air:
                        return CheckAir(ItemA, ItemB);
                }
            }
            return true;
        }

        /// <summary>
        /// Road uses the ADR chart tables and Rail uses the RID ones. For Rail, for example, the
        /// table names become "OBDALIO_REG_RID_LTCHART" and so on.
        /// </summary>
        private bool CheckRoadOrRail(ArticleItem ItemA, ArticleItem ItemB)
        {
            // Result turns false at the first conflicting label pair and ends both label loops.
            // Messages are gathered locally and appended to ConflictMessages only at the end.
            bool Result = true;
            List<string> messages = new List<string>();

            string mode = "ADR";
            if (this.TransportMode == TransportMode.Rail)
                mode = "RID";

            // load chart lesen 
            DataTable chartTabular = DataContextHandler.GetCoreDataTable("OBDALIO_REG_" + mode + "_LTCHART");
            // load message lesen
            DataTable messageTabular = DataContextHandler.GetCoreDataTable("OBDALIO_REG_" + mode + "_LTMESSAGE");
            // load chart class 1 lesen
            DataTable chartClass1Tabular = DataContextHandler.GetCoreDataTable("OBDALIO_REG_" + mode + "_LTCHARTCLASS1");
            // load message class 1 lesen
            DataTable messageClass1Tabular = DataContextHandler.GetCoreDataTable("OBDALIO_REG_" + mode + "_LTMESSAGECLASS1");

            // set primary keys
            chartTabular.PrimaryKey = new DataColumn[] { chartTabular.Columns["LTCHART_LABEL"] };
            // The primary keys let Rows.Find look up chart rows by label reference or class 1
            // group, and message rows by chart sign. The tables are fetched and keyed again on
            // every pair check. Every lookup below assumes the row and the built column name
            // exist: Find returns null for a missing row, and the indexer then throws.
            messageTabular.PrimaryKey = new DataColumn[] { messageTabular.Columns["LTMESSAGE_REFERENCE"] };
            chartClass1Tabular.PrimaryKey = new DataColumn[] { chartClass1Tabular.Columns["LTCHARTCLASS1_GROUP"] };
            messageClass1Tabular.PrimaryKey = new DataColumn[] { messageClass1Tabular.Columns["LTMESSAGECLASS1_REFERENCE"] };


            // alle Etiketten sammeln, Layouts 13 und 15 nicht beachten
            List<DangerousGoodLabel> labelsItemA = ItemA.GetQuantityStateLabels(TransportMode)
                .Where(label => label.Layout != "13" && label.Layout != "15").ToList();
            // List order matters, because the sublabel test below reads only the first two entries
            // of each filtered list.
            List<DangerousGoodLabel> labelsItemB = ItemB.GetQuantityStateLabels(TransportMode)
                .Where(label => label.Layout != "13" && label.Layout != "15").ToList();

            // *** loop ueber item label a
            for (int i = 0; labelsItemA.Count > 0 && (i < labelsItemA.Count) && Result; i++)
            {
                // The inner loop runs only while labelA has a class and no conflict has been
                // found. A labelA without a class is paired with none of B's labels.
                DangerousGoodLabel labelA = labelsItemA[i];
                // indexA keeps the original position because i can be moved forward inside the
                // inner loop, and the sublabel test must still know that labelA was the first
                // label.
                int indexA = i;
                // loop ueber item label b
                for (int j = 0; labelsItemB.Count > 0 && (j < labelsItemB.Count) && HasLabelClass(labelA)
                                && Result; j++)
                {
                    DangerousGoodLabel labelB = labelsItemB[j];
                    // A labelB without a class is skipped and never looked up.
                    if (HasLabelClass(labelB))
                    {
                        // Ranges zum sub label für Explosiv
                        string kolonneLabelA = indexA == 0 ? CheckSublabelExplosive(labelsItemA) : "";
                        // For A's first label only. If A's labels start with "4.1" or "5.2"
                        // followed by "1", the two form one column: "4.1; 1" becomes
                        // "LTCHART_TOLABEL_41_1".
                        if (!kolonneLabelA.Equals(""))
                        {
                            kolonneLabelA = "LTCHART_TOLABEL_" +
                                            kolonneLabelA.Replace(".", "").Replace("; ", "_");
                            // The new i only takes effect after the inner loop ends. The outer i++
                            // then moves to indexA + 2, which skips A's "1" label.
                            i = indexA + 1;
                        }
                        // B's first label gets the same test, but the combined text stays
                        // unchanged as the row key, for example "5.2; 1". The j++ below plus the
                        // loop increment skip B's "1" label.
                        string zeileLabelB = j == 0 ? CheckSublabelExplosive(labelsItemB) : "";
                        if (!zeileLabelB.Equals(""))
                        {
                            j++;
                        }

                        // Two labels whose class number is "1" use the class 1 chart; every other
                        // pairing uses the general chart.
                        if (labelA.Class.Number.Equals("1") &&
                            labelB.Class.Number.Equals("1"))
                        {
                            // *** Belade-Zusammen-und-Staumöglichkeit Klasse 1
                            string tmpKlasse1GruppeA = labelA.Layout
                                                                    .Substring(labelA.Layout.Length - 1,
                                                                        1);
                            // The group is the last character of the layout, so "1.4S" gives "S".
                            // It picks the column unless a sublabel column was already chosen.
                            if (kolonneLabelA.Equals(""))
                            {
                                kolonneLabelA = @"LTCHARTCLASS1_TOGROUP_" + tmpKlasse1GruppeA;
                            }
                            string tmpKlasse1GruppeB = labelB.Layout
                                                                    .Substring(labelB.Layout.Length - 1,
                                                                        1);
                            // B's group letter is the row key in the class 1 chart.
                            if (zeileLabelB.Equals(""))
                            {
                                zeileLabelB = tmpKlasse1GruppeB;
                            }
                            // Sonderfall Gruppe K mit Klasse 1 ist nicht erlaubt
                            if (tmpKlasse1GruppeA.ToUpper() == "K" || tmpKlasse1GruppeB.ToUpper() == "K")
                            {
                                // Group K on either side fails the pair without adding any
                                // message.
                                Result = false;
                            }
                            else
                            {
                                // An "ok" cell means no conflict. Any other cell holds one or more
                                // signs separated by ';', and each sign is handled on its own.
                                if (!(chartClass1Tabular.Rows.Find(zeileLabelB)[kolonneLabelA]
                                                        .ToString().Equals("ok")))
                                {
                                    string[] chartSigns =
                                        chartClass1Tabular.Rows.Find(zeileLabelB)[kolonneLabelA].ToString()
                                                          .Split(';');

                                    // tmpOneResultIsOk turns false as soon as a sign produces a
                                    // message. Sign "c", and "b" or "d" whose group condition does
                                    // not hold, leave it unchanged.
                                    bool tmpOneResultIsOk = true;
                                    foreach (string chartSign in chartSigns)
                                    {
                                        bool needMessage = false;
                                        string[] ltValues = null;

                                        // Four values in this order: B's group, B's UN numbers for
                                        // its layout, A's group, A's UN numbers.
                                        if (chartSign.Trim().Equals("a"))
                                        {
                                            ltValues = new string[4];
                                            ltValues[0] = tmpKlasse1GruppeB;
                                            ltValues[1] = ItemB.GetApplicableUnNumbers(TransportMode,
                                                labelB.Layout, "");
                                            ltValues[2] = tmpKlasse1GruppeA;
                                            ltValues[3] = ItemA.GetApplicableUnNumbers(TransportMode,
                                                labelA.Layout, "");
                                            needMessage = true;
                                            tmpOneResultIsOk = false;
                                        }
                                        else if (chartSign.Trim().Equals("b"))
                                        {
                                            ltValues = new string[2];
                                            // "b" reports only when both groups are N, using B's
                                            // layout and UN numbers. For any other groups it adds
                                            // nothing.
                                            if (tmpKlasse1GruppeA.Equals("N") &&
                                                tmpKlasse1GruppeB.Equals("N"))
                                            {
                                                ltValues[0] = labelB.Layout;
                                                ltValues[1] = ItemB.GetApplicableUnNumbers(TransportMode,
                                                    labelB.Layout, "");
                                                needMessage = true;
                                                tmpOneResultIsOk = false;
                                            }
                                        }
                                        else if (chartSign.Trim().Equals("d"))
                                        {
                                            ltValues = new string[2];
                                            // "d" reports only when both groups are L, and it
                                            // fills both values with B's group letter.
                                            if (tmpKlasse1GruppeA.Equals("L") &&
                                                tmpKlasse1GruppeB.Equals("L"))
                                            {
                                                ltValues[0] = tmpKlasse1GruppeB;
                                                ltValues[1] = tmpKlasse1GruppeB;
                                                needMessage = true;
                                                tmpOneResultIsOk = false;
                                            }
                                        }
                                        else if (chartSign.Trim().Equals("c"))
                                        {
                                            // keine Meldung
                                        }
                                        else
                                        {
                                            // Any sign other than a, b, c or d is treated like
                                            // "a", and its text is looked up under that sign.
                                            ltValues = new string[4];
                                            ltValues[0] = tmpKlasse1GruppeB;
                                            ltValues[1] = ItemB.GetApplicableUnNumbers(TransportMode,
                                                labelB.Layout, "");
                                            ltValues[2] = tmpKlasse1GruppeA;
                                            ltValues[3] = ItemA.GetApplicableUnNumbers(TransportMode,
                                                labelA.Layout, "");
                                            needMessage = true;
                                            tmpOneResultIsOk = false;
                                        }
                                        if (needMessage)
                                        {
                                            // The template comes from the LTMESSAGECLASS1_TEXT_DE
                                            // column of the row keyed by the trimmed sign, with
                                            // {0}, {1}, and so on filled from ltValues.
                                            messages.Add(string.Format(
                                                messageClass1Tabular.Rows.Find(chartSign.Trim())[
                                                        "LTMESSAGECLASS1_TEXT_DE"]
                                                    .ToString(), ltValues));
                                        }
                                    }
                                    // Same as Result && tmpOneResultIsOk. For example, the cell
                                    // "b; c" with groups N and N yields one message and fails the
                                    // pair.
                                    Result = Result ? tmpOneResultIsOk : false;
                                }
                            }
                        }
                        else
                        {
                            // *** Belade-Zusammen-und-Staumöglichkeit Klasse allgemein
                            if (kolonneLabelA.Equals(""))
                            {
                                // The column comes from the load-together reference with its dots
                                // removed. Layout "5.1" becomes "LTCHART_TOLABEL_51", and
                                // explosive "1.4S" maps to "1.4" and so to "LTCHART_TOLABEL_14".
                                kolonneLabelA = "LTCHART_TOLABEL_" +
                                                GetLoadTogetherReference(labelA).Replace(".", "");
                            }
                            if (zeileLabelB.Equals(""))
                            {
                                // The row key keeps its dots, for example "1.4".
                                zeileLabelB = GetLoadTogetherReference(labelB);
                            }
                            if (!(chartTabular.Rows.Find(zeileLabelB)[kolonneLabelA].ToString().Equals("ok")))
                            {
                                string[] chartSigns = chartTabular.Rows.Find(zeileLabelB)[kolonneLabelA]
                                                                  .ToString().Split(';');
                                bool tmpOneResultIsOk = true;
                                // Set when sign b, c or d has produced a message. Sign "a" itself
                                // never sets it.
                                bool onemessagecreated = false;
                                // Signs are handled from last to first. This way an "a" listed
                                // before other signs runs after them and can tell, through
                                // onemessagecreated, whether any of them reported. For "a;b", "b"
                                // runs first, and "a" adds its own message only if "b" made one.
                                for (int n = chartSigns.Length - 1; n >= 0; n--)
                                {
                                    bool needMessage = false;
                                    string[] ltValues = null;
                                    // in Ausrichtung [0] Label B
                                    // in Ausrichtung [1] Label A 
                                    ArticleItem ItemToCheckA = ItemA;
                                    DangerousGoodLabel LabelToCheckA = labelA;
                                    ArticleItem ItemToCheckB = ItemB;
                                    DangerousGoodLabel LabelToCheckB = labelB;
                                    // When B's layout starts with "1", the roles swap so that
                                    // ItemToCheckA and LabelToCheckA refer to B. Signs a to d read
                                    // these swapped roles.
                                    if (labelB.Layout.StartsWith("1"))
                                    {
                                        ItemToCheckA = ItemB;
                                        LabelToCheckA = labelB;
                                        ItemToCheckB = ItemA;
                                        LabelToCheckB = labelA;
                                    }
                                    // Each role's UN numbers are split on ';'. The pieces are
                                    // trimmed for comparison but appended untrimmed.
                                    string[] unNrsA = ItemToCheckA.GetApplicableUnNumbers(TransportMode,
                                        LabelToCheckA.Layout, "").Split(';');
                                    string[] unNrsB = ItemToCheckB.GetApplicableUnNumbers(
                                        TransportMode, LabelToCheckB.Layout, "").Split(';');
                                    switch (chartSigns[n].Trim())
                                    {
                                        case "a":
                                            // "a" reports only if it is the only sign in the cell
                                            // or a sign after it in the cell has already produced
                                            // a message.
                                            if (chartSigns.Length == 1 || (chartSigns.Length > 1 && onemessagecreated))
                                            {
                                                // A role-A layout starting with "1.4S" adds no
                                                // message and sets the flag back to true. This also
                                                // overrides a false set by a sign handled earlier,
                                                // though that sign's messages are kept.
                                                if (LabelToCheckA.Layout.StartsWith("1.4S"))
                                                {
                                                    needMessage = false;
                                                    tmpOneResultIsOk = true;
                                                }
                                                else
                                                {
                                                    // Three values in this order: role-B UN numbers,
                                                    // role-A UN numbers, role-A layout.
                                                    ltValues = new string[3];
                                                    ltValues[0] = ItemToCheckB.GetApplicableUnNumbers(TransportMode,
                                                        LabelToCheckB.Layout, "");
                                                    ltValues[1] = ItemToCheckA.GetApplicableUnNumbers(TransportMode,
                                                        LabelToCheckA.Layout, "");
                                                    ltValues[2] = LabelToCheckA.Layout;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            break;

                                        case "b":
                                            // The first value holds the role-A UN numbers. The
                                            // second lists the role-B numbers other than UN2990,
                                            // UN3072 and UN3268, joined by ", ". For example, role
                                            // B "UN3072;UN1234" gives "UN1234". If all role-B
                                            // numbers are in that set, there is no message.
                                            ltValues = new string[2];
                                            ltValues[0] = ItemToCheckA.GetApplicableUnNumbers(TransportMode,
                                                LabelToCheckA.Layout, "");
                                            ltValues[1] = "";
                                            foreach (string unNr in unNrsB)
                                            {
                                                if (!(unNr.Trim().Equals("UN2990") || unNr.Trim().Equals("UN3072") ||
                                                    unNr.Trim().Equals("UN3268")))
                                                {
                                                    if (!ltValues[1].Equals(""))
                                                    {
                                                        ltValues[1] += ", ";
                                                    }
                                                    ltValues[1] += unNr;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            onemessagecreated |= needMessage;
                                            break;

                                        case "c":
                                            // One comma-joined value: role-A numbers other than
                                            // UN0503, then role-B numbers other than UN3268. Any
                                            // number added this way fails the pair.
                                            ltValues = new string[1];
                                            ltValues[0] = "";
                                            foreach (string unNr in unNrsA)
                                            {
                                                if (!unNr.Trim().Equals("UN0503"))
                                                {
                                                    if (ltValues[0] != "")
                                                    {
                                                        ltValues[0] += ", ";
                                                    }
                                                    ltValues[0] += unNr;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            foreach (string unNr in unNrsB)
                                            {
                                                if (!unNr.Trim().Equals("UN3268"))
                                                {
                                                    if (ltValues[0] != "")
                                                    {
                                                        ltValues[0] += ", ";
                                                    }
                                                    ltValues[0] += unNr;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            onemessagecreated |= needMessage;
                                            break;

                                        case "d":
                                            // One comma-joined value: role-A numbers equal to
                                            // UN0083, then role-B numbers outside the thirteen
                                            // listed below. Either kind fails the pair.
                                            ltValues = new string[1];
                                            ltValues[0] = "";
                                            foreach (string unNr in unNrsA)
                                            {
                                                if (unNr.Trim().Equals("UN0083"))
                                                {
                                                    if (ltValues[0] != "")
                                                    {
                                                        ltValues[0] += ", ";
                                                    }
                                                    ltValues[0] += unNr;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            foreach (string unNr in unNrsB)
                                            {
                                                if (!(unNr.Trim().Equals("UN1446") || unNr.Trim().Equals("UN1451") ||
                                                    unNr.Trim().Equals("UN1454") || unNr.Trim().Equals("UN1474") ||
                                                    unNr.Trim().Equals("UN1477") || unNr.Trim().Equals("UN1486") ||
                                                    unNr.Trim().Equals("UN1498") || unNr.Trim().Equals("UN1507") ||
                                                    unNr.Trim().Equals("UN1942") || unNr.Trim().Equals("UN2067") ||
                                                    unNr.Trim().Equals("UN2446") || unNr.Trim().Equals("UN2722") ||
                                                    unNr.Trim().Equals("UN3375")))
                                                {
                                                    if (ltValues[0] != "")
                                                    {
                                                        ltValues[0] += ", ";
                                                    }
                                                    ltValues[0] += unNr;
                                                    needMessage = true;
                                                    tmpOneResultIsOk = false;
                                                }
                                            }
                                            onemessagecreated |= needMessage;
                                            break;

                                        default:
                                            // Any other sign always fails the pair. It reports A's
                                            // and B's UN numbers in the original, unswapped order.
                                            ltValues = new string[2];
                                            ltValues[0] = ItemA.GetApplicableUnNumbers(TransportMode,
                                                labelA.Layout, "");
                                            ltValues[1] = ItemB.GetApplicableUnNumbers(TransportMode,
                                                labelB.Layout, "");
                                            needMessage = true;
                                            tmpOneResultIsOk = false;
                                            break;
                                    }
                                    if (needMessage)
                                    {
                                        // The template is read from the LTMESSAGE_TEXT_DE column
                                        // of the row keyed by the trimmed sign.
                                        messages.Add(string.Format(
                                            messageTabular.Rows.Find(chartSigns[n].Trim())["LTMESSAGE_TEXT_DE"]
                                                          .ToString(), ltValues));
                                    }
                                }
                                // Result becomes false if any sign in this cell failed. Once
                                // false, it stays false and ends both label loops.
                                Result = Result ? tmpOneResultIsOk : false;
                            }
                        }
                    }
                }
            }

            // The messages of this pair are added to the list of the current check.
            if (messages.Count > 0)
                this.ConflictMessages.AddRange(messages);

            return Result;

        }

        private bool CheckSea(ArticleItem ItemA, ArticleItem ItemB)
        {
            return true;
        }
        private bool CheckAir(ArticleItem ItemA, ArticleItem ItemB)
        {
            return true;
        }

        /// <summary>
        /// Returns "4.1; 1" or "5.2; 1" when the first label's layout is exactly "4.1" or "5.2" and
        /// the second's is exactly "1". For fewer than two labels or any other pattern it returns
        /// "", which callers read as no sublabel.
        /// </summary>
        private static string CheckSublabelExplosive(List<DangerousGoodLabel> Labels)
        {
            string reference = "";
            if (Labels.Count >= 2)
            {
                if (Labels[0].Layout.Equals("4.1") || Labels[0].Layout.Equals("5.2"))
                {
                    if (Labels[1].Layout.Equals("1"))
                    {
                        reference = Labels[0].Layout + "; " + Labels[1].Layout;
                    }
                }
            }
            return reference;
        }

        /// <summary>
        /// Maps a label to its chart key. By default the key is the layout; explosives in 1.1, 1.2
        /// and 1.3 all map to "1".
        /// </summary>
        private static string GetLoadTogetherReference(DangerousGoodLabel DangerousGoodLabel)
        {
            string reference = DangerousGoodLabel.Layout;
            if (DangerousGoodLabel.Class.IsExplosive)
            {
                if (DangerousGoodLabel.Layout.StartsWith("1.1") || DangerousGoodLabel.Layout.StartsWith("1.2") ||
                    DangerousGoodLabel.Layout.StartsWith("1.3"))
                {
                    reference = "1";
                }
                else
                {
                    // Other explosive layouts are cut to three characters, so "1.4S" becomes
                    // "1.4". This requires a layout at least three characters long.
                    reference = reference.Substring(0, 3);
                }
            }
            // A radioactive class maps to "7" whatever the layout, overriding an explosive result.
            if (DangerousGoodLabel.Class.IsRadioctive)
            {
                reference = "7";
            }
            // Layout "9A" shares the row and column of "9".
            if (DangerousGoodLabel.Layout == "9A")
            {
                reference = "9";
            }
            return reference;
        }

        private static bool HasLabelClass(DangerousGoodLabel DangerousGoodLabel)
        {
            return DangerousGoodLabel.Class != null;
        }

        #endregion

    }
}

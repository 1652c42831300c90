namespace TELTATRA.PELSALIA.Services.HTML
{
    using HtmlAgilityPack;

    /// <summary>
    /// Fills an HTML template by element id: each property of an object writes into the element
    /// whose id matches the property name.
    /// </summary>
    public class HtmlModifier
    {
        public HtmlDocument HtmlDocument
        {
            get;
            private set;
        }

        public HtmlModifier()
        {
        }

        /// <summary>
        /// Loads the given html file to this instance.
        /// </summary>
        /// <param name="Filename">Filename of the html-template</param>
        public void LoadHtmlFromFile(string Filename)
        {
            HtmlDocument = HtmlConverter.LoadHtmlDocumentFromFile(Filename);
        }

        /// <summary>
        /// Loads the given html content to this instance.
        /// </summary>
        /// <param name="Html">html content of the template</param>
        public void LoadHtmlFromString(string Html)
        {
            HtmlDocument = new HtmlDocument();
            HtmlDocument.LoadHtml(Html);
        }

        /// <summary>
        /// Null becomes an empty string, which AddToInnerHtml then skips; CRLF pairs become line
        /// breaks so multi-line text keeps its lines in HTML.
        /// </summary>
        private string GetPropertyValueAsString(System.Reflection.PropertyInfo Property, object Object)
        {
            object value = Property.GetValue(Object, null);
            if (value == null)
                return string.Empty;

            return value.ToString().Replace("\r\n", "<br/>");
        }

        private HtmlNode GetHtmlNodeById(string ElementId)
        {
            return HtmlDocument.GetElementbyId(ElementId);
        }

        private bool IsHtmlElementImage(HtmlNode HtmlNode)
        {
            return HtmlNode.Name.ToLower() == "img";
        }

        public HtmlNodeCollection GetAllImageNodes()
        {
            return HtmlDocument.DocumentNode.SelectNodes("//img");
        }

        public HtmlNodeCollection GetAllLinkNodes()
        {
            return HtmlDocument.DocumentNode.SelectNodes("//a");
        }


        /// <summary>
        /// Sets the current value of each property of the given object to the inner html of the element with the property's name.
        /// </summary>
        /// <typeparam name="T">type of the current object</typeparam>
        /// <param name="Object">the current object.</param>
        public void SetElementInnerHtmlByPropertyNamesAndTypes<T>(T Object)
        {
            // Uses the static type T, so properties declared only on a derived runtime type are
            // not written.
            foreach (System.Reflection.PropertyInfo property in typeof(T).GetProperties())
            {
                Reflection.PropertyInfo structData = new Reflection.PropertyInfo(property);
                if (structData.IsPropertyTypeBool())
                {
                    AddTruOrFalseImageToInnerHtml(property, Object);
                }
                else if (structData.IsPropertyTypeText())
                {
                    AddToInnerHtml(property.Name, GetPropertyValueAsString(property, Object));
                }
                else if (structData.IsPropertyArray())
                {
                    // Array elements are written as text; element i goes to the id "Name_i",
                    // e.g. Lines[2] fills "Lines_2". A null array writes nothing.
                    System.Array listOfItems = property.GetValue(Object,null) as System.Array;
                    for (int i = 0; listOfItems != null && i < listOfItems.Length; i++)
                    {
                        AddToInnerHtml(string.Format("{0}_{1}",property.Name,i),System.Convert.ToString(listOfItems.GetValue(i)));
                    }
                }
            }
        }

        /// <summary>
        /// True writes a tick image and false a cross image into the element named after the
        /// property.
        /// </summary>
        public void AddTruOrFalseImageToInnerHtml(System.Reflection.PropertyInfo Property, object Object)
        {
            Reflection.PropertyInfo structData = new Reflection.PropertyInfo(Property);
            if (structData.IsPropertyValueTrue(Object))
            {
                AddToInnerHtml(Property.Name, "<img obdalio-resource='Images.IconTick.png' src='' alt='' />");
            }
            else
            {
                AddToInnerHtml(Property.Name, "<img obdalio-resource='Images.IconCross.png' src='' alt='' />");
            }
        }

        /// <summary>
        /// Sets the given value to the inner html of the given element id.
        /// </summary>
        /// <param name="ElementId">ElementId of the html document</param>
        /// <param name="InnerHtml">value to set</param>
        public void AddToInnerHtml(string ElementId, string InnerHtml)
        {
            // Unknown ids and empty values are ignored, so a template may omit fields and an empty
            // value never clears existing content.
            if (GetHtmlNodeById(ElementId) != null && !string.IsNullOrEmpty(InnerHtml))
            {
                // For an img target the value is taken as an image name, not as markup.
                if (IsHtmlElementImage(GetHtmlNodeById(ElementId)))
                {
                    ReplaceImageTagWithResourceInformation(ElementId, InnerHtml.ToString());
                }
                else if (string.IsNullOrEmpty(GetHtmlNodeById(ElementId).InnerHtml))
                {
                    GetHtmlNodeById(ElementId).InnerHtml = InnerHtml.ToString();
                }
                else
                {
                    // Existing template content is kept and the value is appended after it.
                    GetHtmlNodeById(ElementId).InnerHtml += InnerHtml.ToString();
                }
            }
        }

        /// <summary>
        /// Replaces the whole content of the image's parent, so any siblings of the img are lost
        /// too.
        /// </summary>
        private void ReplaceImageTagWithResourceInformation(string ElementId, string ImageName)
        {
            // replace image inner HTML
            GetHtmlNodeById(ElementId).ParentNode.InnerHtml = string.Format("<img obdalio-resource='Images.{0}.png' src='' alt='' />", ImageName);
        }


        public void SaveToFile(string Filename)
        {
            HtmlConverter.SaveHtmlDocumentToFile(HtmlDocument, Filename);
        }

    }
}

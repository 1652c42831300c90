// Stand-in for MigraDoc.DocumentObjectModel.Shapes (MigraDoc is not served): the image members that
// Base calls.
namespace MigraDoc.DocumentObjectModel.Shapes
{
    /// <summary>
    /// An image file drawn in a paragraph's line. Its width follows the height and the image's
    /// aspect ratio; without a height it takes the image's own size.
    /// </summary>
    public class Image
    {
        internal string Name { get; }

        public Unit Height { get; set; }

        internal Image(string Name)
        {
            this.Name = Name;
        }
    }
}

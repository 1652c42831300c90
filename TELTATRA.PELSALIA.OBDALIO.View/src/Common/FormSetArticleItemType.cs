/*
 * Modal chooser between single and composite packaging. Each image button stores its choice in
 * ArticleItemType, sets DialogResult to OK and closes the form, so callers should read the
 * property only after ShowDialog returns OK.
 */
using System;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
	public partial class FormSetArticleItemType : Form
	{
		public FormSetArticleItemType()
		{
			InitializeComponent();
		}
		/// <summary>
		/// Each alias shares its base value: SetArticle equals SinglePackaging (0) and
		/// SetChildArticle equals CompositePackaging (1).
		/// </summary>
		public enum ArticleItemTypeSelection
		{
			SinglePackaging,
			CompositePackaging,
			// Names the SimplyShipping program uses: an article, or a set holding child articles.
			SetArticle = SinglePackaging,
			SetChildArticle = CompositePackaging
		}

		/// <summary>
		/// Stays SinglePackaging, the zero value, if the dialog closes without a button click.
		/// </summary>
		public ArticleItemTypeSelection ArticleItemType { get; set; }

		private void ButtonSinglePackaging_Click(object sender, EventArgs e)
		{

			ArticleItemType = ArticleItemTypeSelection.SinglePackaging;
			DialogResult = DialogResult.OK;
			Close();
		}

		private void ButtonCompositePackaging_Click(object sender, EventArgs e)
		{
			ArticleItemType = ArticleItemTypeSelection.CompositePackaging;
			DialogResult = DialogResult.OK;
			Close();
		}

	}
}

/*
 * Describes a top-level category with its subcategories. Categories is not initialised, so it
 * stays null until set.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	public class MainCategoryModel
	{
		public string MainCategoryId { get; set; }

		public string Description { get; set; }

		public List<CategoryModel> Categories { get; set; }
	}
}

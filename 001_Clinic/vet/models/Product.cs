using System.Data;

namespace clinic.models
{
    class Product
    {
        /// <summary>
        /// The product types in use: product_type_id, product_type_name.
        /// </summary>
        public static DataTable product_type()
        {
            return Category.searchproducttype();
        }
    }
}

/*
 * One entry of the rental period drop-down of the product screen: the period's id (the
 * product's RentalPricePeriodId) and the text shown for it.
 */
namespace QuaneRex.DAL
{
    public partial class clsRentalPeriodLength
    {
        public int LengthId { get; set; }
        public string LengthName { get; set; }
    }
}

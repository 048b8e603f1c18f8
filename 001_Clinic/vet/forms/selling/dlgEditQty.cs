namespace clinic.forms.selling
{
    /// <summary>
    /// Changes the quantity of a product line; the caller puts the current one in amount_v.
    /// </summary>
    public class dlgEditQty : dialogQty
    {
        public dlgEditQty()
        {
            this.Text = "แก้ไขจำนวน";
        }
    }
}

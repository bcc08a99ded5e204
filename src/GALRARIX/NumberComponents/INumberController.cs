namespace GALRARIX.NumberComponents
{
    /// <summary>
    /// Requests to change a number, from the screens, keys or the web remote.
    /// </summary>
    public interface INumberController
    {
        void ChangeValue(long TheChangeAmount);

        void ClearValue();

        void SetValue(long TheValue);
    }
}

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// ValidateLabelEditEventHandler
    /// </summary>
    public delegate void ValidateLabelEditEventHandler(object sender,ValidateLabelEditEventArgs e);
}

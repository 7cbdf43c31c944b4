namespace quasanix.mascot_daemon
{
    /// <summary>
    /// Handler of DistillerRunner.ProgressUpdated.
    /// </summary>
    public delegate void DistillerProgressEventHandler(object sender, DistillerProgressEventArgs e);
}

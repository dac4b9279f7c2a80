/*
 * Holds one process-wide flag, true by default, shared through a static field.
 */
namespace TorbeRa.NX
{
    // frmAbout2 の「次回から表示しない」の状態（StartUp/frmAbout2DispSw と同じ値）
    internal static class Module1
    {
        internal static bool frmAbout2DispSw = true;
    }
}

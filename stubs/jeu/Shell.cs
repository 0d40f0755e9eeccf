// Stand-in for the game's Shell\Shell.exe (the game is a host program and isn't rebuilt): records in the game
// folder, in lancement.txt, that it started and which map it found in Sim\Scenarios\Multiplayer\carte.sdf.
using System.IO;

internal static class Shell
{
    private static void Main()
    {
        string jeu = Path.GetDirectoryName(Path.GetDirectoryName(Path.GetFullPath(typeof(Shell).Assembly.Location)));
        string carte = Path.Combine(jeu, "Sim", "Scenarios", "Multiplayer", "carte.sdf");
        File.WriteAllText(Path.Combine(jeu, "lancement.txt"), "Shell.exe lancé\r\n" + (File.Exists(carte) ? File.ReadAllText(carte) : "aucune carte\r\n"));
    }
}

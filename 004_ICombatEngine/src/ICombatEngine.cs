/*
 * Declares what a combat engine provides: opening and saving by file path, optional pre- and
 * post-combat windows, running a combat turn on game data, and reporting results as XML, a string
 * or battles.
 */
using cmplib01;
using FMPLib01;
using System.Xml;
using System.Windows.Forms;

namespace ICombatEngine
{
    public interface ICombatEngine
    {
        void OpenCombatEngine(string filePath);
        void SaveCombatEngine(string filePath);
        void ShowPreCombatWindow();
        void ShowPostCombatWindow();
        /// <summary>
        /// Because the game data is passed by ref, an implementation may replace the caller's
        /// object itself, not just change its contents.
        /// </summary>
        void GenerateCombatTurn(ref CampaignerGameData gameData);
        XmlDataDocument CombatReportXML();
        string CombatReportString();
        Battles Combats();

        FlexMapData FlexMap { get; set; }
        bool UsesPrecombatWindow { get; set; }
        bool UsesPostCombatWindow { get; set; }
        bool UsesContactCombat { get; set; }
        bool UsesRangedCombat { get; set; }
        UserControl PreCombatWindow { get; }
        UserControl PostCombatWindow { get; }
    }
}

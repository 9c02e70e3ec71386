/*
 * Enumerations for tyre storage: season, whether tyres are stored alone or with rims, and
 * tread-depth status.
 */
namespace Prinevia.EasyWork.Business.Enums
{
    public enum BandenOpslagSeizoen
    {
        NVT = 0,
        Zomer = 1,
        Winter = 2,
        AllSeason = 3,
    }

    public enum BandenOpslagWissel
    {
        Alleen_banden = 0,
        Met_velg = 1,
    }

    public enum BandenProfielStatus
    {
        Profiel_voldoet = 0,
        Onder_gehanteerde_profieldiepte = 1,
        Onder_wettelijke_minimum = 2,
    }
}

/*
 * Keeps a binary version file in the company's DEElroRex folder, writing each table row as seven
 * length-prefixed strings into a file named <version>.TKSPROD. The user setting VersionTTEK names
 * the current file, and it is changed and saved whenever a file is written under a new name. The
 * three existe branches first call ConsultaVersion.EXTRAERARCHIVOTEMPORAL and then
 * LEERARCHIVOTEMPORAL with Tablas before reading Tablas. Every path that writes a file then
 * removes the TKTemp folder, and the method returns a status integer, turning any exception into a
 * message box and a separate status.
 */
using System;
using System.IO;

namespace ObviLio.Clases
{
    public class CLSVersion
    {
        public CLSVersion()
        {
            cjovpinzy.ivaeiqdwv();
        }

        /// <summary>
        /// Keeps the product's version file (*.TKSPROD in the DEElroRex folder) in step with the
        /// table list: OPCION chooses between writing TABLASPROD directly and comparing it with the
        /// delivered table list, and existe together with the saved VersionTTEK picks the
        /// comparison branch.
        /// </summary>
        public static int VERIFICAARCHIVOVERSIONTEKNOPROD(int OPCION, string RUTAEMPRESA, string[,] TABLASPROD, int existe)
        {
            rgwanzhqo.intrrgzyb();
            // existencia starts at this default and is returned unchanged when no branch assigns
            // it, for example when the direct branch's file test does not pass or when VersionTTEK
            // and existe fit none of the three cases below.
            int existencia = Convert.ToInt32(jxsdbyehp.ogsokovqt(-1011542909));
            try
            {
                // The DEElroRex folder is created if it is missing, so every later path under it
                // can be written without checking.
                string rutadetek = RUTAEMPRESA + @"\DEElroRex";
                DirectoryInfo folderDEV = new DirectoryInfo(rutadetek);
                if (folderDEV.Exists == Convert.ToBoolean(xdgeowhfl.jkaqnveft(-1705517156)))
                {
                    folderDEV.Create();
                }
                // An OPCION equal to this value takes the direct branch, which writes TABLASPROD
                // as given. Any other OPCION goes to the branches that read the delivered table
                // list into Tablas.
                if (OPCION == Convert.ToInt32(jxsdbyehp.ogsokovqt(-1011542910)))
                {
                    // The target is named after the saved VersionTTEK rather than any cell of
                    // TABLASPROD, and this branch never changes the setting.
                    string ARCHIVOPROD = RUTAEMPRESA + @"\DEElroRex\" + ObviLio.Properties.Settings.Default.VersionTTEK + ".TKSPROD";
                    // A DirectoryInfo is built over the file path, and the write below runs only
                    // when its Exists result equals the flag on the next line.
                    DirectoryInfo ArchivosPROD = new DirectoryInfo(ARCHIVOPROD);
                    if (ArchivosPROD.Exists == Convert.ToBoolean(uigeejoyx.kcujcruas(1693078362)))
                    {
                        // Every *.TKSPROD file in DEElroRex is deleted first, so after this branch
                        // the folder holds only the file written below.
                        string[] ficheros = System.IO.Directory.GetFiles(rutadetek, "*.TKSPROD");
                        for (int var = Convert.ToInt32(ypfozjagq.zxqudsvis(-1141490319)); lzdngdenq.bzlxzmfgp(var, ficheros.Length);
                            var = chtxyldfb.rqdfjcujd(var, Convert.ToInt32(zrnuubnfo.hruzatmcl(-1650827510))))
                        {
                            string archivoV = ficheros[var];
                            System.IO.File.Delete(archivoV);
                        }
                        // Since all matching files were just deleted, OpenOrCreate starts from an
                        // empty file here, and no bytes from an older file can remain past the new
                        // end.
                        FileStream OBJARCHIVO = new FileStream(ARCHIVOPROD, FileMode.OpenOrCreate);
                        // BinaryWriter.Write(string) stores each value with a length prefix, so a
                        // reader must read back the seven strings of a row in exactly this order.
                        BinaryWriter E = new BinaryWriter(OBJARCHIVO);
                        try
                        {
                        // Length of a two-dimensional array counts all cells, not rows, so the
                        // bound comes from passing it with a constant to btjjhgfjp.hzbbcfpvt. The
                        // loop also stops at the first row whose tested column is null.
                        for (int i = Convert.ToInt32(qnzyfoqnu.nscvgtyst(-864547168));
                            (i > btjjhgfjp.hzbbcfpvt(TABLASPROD.Length, Convert.ToInt32(kmfnqqauy.edkuklpgq(-1412999708)))) == Convert.ToBoolean(fdyzikats.vadcbgeup(728661795));
                            i = ocpwibykk.ikscexhdk(i, Convert.ToInt32(iagzqmkzi.inkcqwfpq(-121535599))))
                        {
                            // Only one column is tested for null, so rows are expected to be
                            // filled from the top and the first empty row ends the output. A null
                            // in any of the other written cells makes Write throw, and the outer
                            // catch reports it.
                            if (TABLASPROD[i, Convert.ToInt32(zncolakzc.uyxyshhda(-2086212475))] != null)
                            {
                                E.Write(TABLASPROD[i, Convert.ToInt32(hkyczvsil.oszobgsjq(-663923379))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(chcismzbv.cvghyngyd(-165766672))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(zncolakzc.uyxyshhda(-2086212473))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(myugogojf.cjsbwnqxs(160376495))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(imrakrpmo.qvtpewkse(1127107981))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(lickqikkb.rxjojqfgm(2058735776))]);
                                E.Write(TABLASPROD[i, Convert.ToInt32(qnzyfoqnu.nscvgtyst(-864547158))]);
                            }
                            else
                            {
                                break;
                            }
                        }
                        }
                        finally
                        {
                            // Closing the writer in finally also closes the FileStream under it,
                            // so the file handle is released even when a Write throws.
                            E.Close();
                        }
                        // TKTemp is removed only after the file has been written; the second
                        // argument of Directory.Delete is the recursive flag.
                        bool eeeHB = System.IO.Directory.Exists(
                        RUTAEMPRESA + @"\TKTemp\" );
                        if (eeeHB)
                        {
                            System.IO.Directory.Delete(
                            RUTAEMPRESA + @"\TKTemp\",
                            Convert.ToBoolean(whzzjuxqg.lwqakojyc(-218803894)));
                        }
                        // This status is reached only when every deletion, the write and the
                        // TKTemp cleanup all ran without an exception.
                        existencia = Convert.ToInt32(yptghjfhg.cayauceqa(-925947274));
                    }
                }
                else
                {
                    // Tablas receives the delivered table list, tablas collects TABLASPROD cells
                    // from rows that differ, and contadortablas counts those differences.
                    string[,] Tablas = new string[Convert.ToInt32(xeyntlekc.xidvhabkp(300790328)), Convert.ToInt32(chcismzbv.cvghyngyd(-165766710))];
                    string[] tablas = new string[Convert.ToInt32(lickqikkb.rxjojqfgm(2058736829))];
                    int contadortablas = Convert.ToInt32(eadcctgxl.beseeeywc(709271397));
                    // VERIFICAR2 keeps its start value unless the first TABLASPROD row is filled,
                    // and that value decides whether the comparison runs at all.
                    int VERIFICAR2 = Convert.ToInt32(lickqikkb.rxjojqfgm(2058735781));
                    // An empty saved VersionTTEK together with this existe value means no version
                    // has been recorded yet. The delivered list is then written under a name taken
                    // from Tablas, and that name is saved.
                    if ((ObviLio.Properties.Settings.Default.VersionTTEK == "") && (existe == Convert.ToInt32(hkyczvsil.oszobgsjq(-663923379))))
                    {
                        // EXTRAERARCHIVOTEMPORAL's result is overwritten by the next call without
                        // being checked. LEERARCHIVOTEMPORAL's result is in turn replaced by the
                        // final status of this path.
                        existencia = ConsultaVersion.EXTRAERARCHIVOTEMPORAL(RUTAEMPRESA);
                        existencia = ConsultaVersion.LEERARCHIVOTEMPORAL(Tablas, RUTAEMPRESA);
                        // Both this file name and the value stored into VersionTTEK below are read
                        // from cells of Tablas.
                        string ARCHIVOPRODWO = RUTAEMPRESA + @"\DEElroRex\" + Tablas[Convert.ToInt32(rytkzkahk.kzbkicogf(1200557369)), Convert.ToInt32(eadcctgxl.beseeeywc(709271393))]
                        + ".TKSPROD";
                        FileStream OBJARCHIVOWO = new FileStream(ARCHIVOPRODWO, FileMode.OpenOrCreate);
                        BinaryWriter EWO = new BinaryWriter(OBJARCHIVOWO);
                        try
                        {
                        // Uses the same row layout and the same stop-at-first-null rule as the
                        // direct branch, but reads from Tablas.
                        for (int i = Convert.ToInt32(ttzgdebbm.pmerwxdqx(-176427754));
                            (i > btjjhgfjp.hzbbcfpvt(Tablas.Length, Convert.ToInt32(qnzyfoqnu.nscvgtyst(-864547161)))) == Convert.ToBoolean(ttzgdebbm.pmerwxdqx(-176427754));
                            i = jwzyquvfi.djjegglfo(i, Convert.ToInt32(qnzyfoqnu.nscvgtyst(-864547161))))
                        {
                            if (Tablas[i, Convert.ToInt32(eiucgrdqk.bsdepmzwn(-2137020074))] != null)
                            {
                                EWO.Write(Tablas[i, Convert.ToInt32(cgtelwjhp.ztopjsrwa(1654687004))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(mgpbjmkqz.sbcmgpbyn(985642726))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(gbyhyfvfp.jqasqtees(775117607))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(kngnayqka.icaolijmn(1345040758))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(elaecckcb.mkheyhxby(1041980287))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(pytdnaxrh.bstagbpio(-415996004))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(gegohrhmu.tqzpdwrxj(658301731))]);
                            }
                            else
                            {
                                break;
                            }
                        }
                        }
                        finally
                        {
                            EWO.Close();
                        }
                        // Once this name is saved, later calls see a non-empty VersionTTEK and
                        // take one of the two branches below instead of this one.
                        ObviLio.Properties.Settings.Default.VersionTTEK = Tablas[Convert.ToInt32(shbqzqosw.ftfwgcxdk(1980270559)),
                        Convert.ToInt32(yptghjfhg.cayauceqa(-925947277))];
                        // Save persists the user-scoped setting; without it the new name would be
                        // lost when the application exits.
                        ObviLio.Properties.Settings.Default.Save();
                        bool eeeHB = System.IO.Directory.Exists(
                        RUTAEMPRESA + @"\TKTemp\" );
                        if (eeeHB)
                        {
                            System.IO.Directory.Delete(
                            RUTAEMPRESA + @"\TKTemp\",
                            Convert.ToBoolean(cgtelwjhp.ztopjsrwa(1654687005)));
                        }
                        existencia = Convert.ToInt32(jxsdbyehp.ogsokovqt(-1011542910));
                    }
                    else if ((ObviLio.Properties.Settings.Default.VersionTTEK != "") && (existe == Convert.ToInt32(xdgeowhfl.jkaqnveft(-1705517149))))
                    {
                        existencia = ConsultaVersion.EXTRAERARCHIVOTEMPORAL(RUTAEMPRESA);
                        existencia = ConsultaVersion.LEERARCHIVOTEMPORAL(Tablas, RUTAEMPRESA);
                        // This loop has no step and its body always breaks, so only the row ii
                        // starts from is examined. A non-null tested cell there switches
                        // VERIFICAR2 and enables the comparison.
                        for (int ii = Convert.ToInt32(rykqojrez.hpftnsmwm(259892318));
                            (ii > glwdtkwwu.bgwmlhonb(TABLASPROD.Length, Convert.ToInt32(twphkqrjj.ufsijbety(-1842954713)))) == Convert.ToBoolean(ojdzsvdcz.aysxhdxrt(-364870843)); )
                        {
                            if (TABLASPROD[ii, Convert.ToInt32(ykcndzuzj.kudzhoibe(1379054386))] != null)
                            {
                                VERIFICAR2 = Convert.ToInt32(npzudocoz.xugfvkhlc(-193033078));
                            }
                            break;
                        }
                        // When VERIFICAR2 was not switched, the else at the end sets its own
                        // status and nothing is compared or written.
                        if (VERIFICAR2 == Convert.ToInt32(zooihptfx.jfavazaqv(-1682431638)))
                        {
                            // For each filled TABLASPROD row, taken in order up to the first empty
                            // one, the inner loop searches Tablas for a row with the same key
                            // value.
                            for (int ii = Convert.ToInt32(nmsvoutmz.mpcauaset(1225169967));
                                (ii > ccoqkxurf.rnluevphv(TABLASPROD.Length, Convert.ToInt32(snrktospe.hfrhdpcnj(688729019)))) == Convert.ToBoolean(meryshpus.qtgevcvhy(-1968411747));
                                ii = lrnzwkzfw.zpnywzcfk(ii, Convert.ToInt32(wsetlokwc.ycevuwuzx(-1408418038))))
                            {
                                if (TABLASPROD[ii, Convert.ToInt32(xdgeowhfl.jkaqnveft(-1705517156))] != null)
                                {

                                    for (int i = Convert.ToInt32(dmqjuzmzl.fcgpgfnpb(-400113135));
                                        (i > mlurlnwvc.brmjwitdp(Tablas.Length, Convert.ToInt32(idpfxozoa.teazfctbz(2077938048)))) == Convert.ToBoolean(zjnvdvwuc.vmvadbgzz(-1627185775));
                                        i = tzebzdypv.gsouhrxnu(i, Convert.ToInt32(zzaljqypb.zoqjpvjea(1750319269))))
                                    {
                                        // String == compares contents ordinally and
                                        // case-sensitively, so names that differ only in letter
                                        // case do not match.
                                        if ((
                                          TABLASPROD[ii, Convert.ToInt32(vwegasvoz.mtpjuzpck(562154404))] == Tablas[i,
                                          Convert.ToInt32(ishhkkcaz.lhltnukbr(1728244656))]))
                                        {
                                            // A matched row whose compared column differs is
                                            // recorded and counted. A matched row with equal
                                            // values, or a TABLASPROD row with no match in Tablas,
                                            // records nothing.
                                            if ((TABLASPROD[ii, Convert.ToInt32(zncolakzc.uyxyshhda(-2086212469))] !=
                                                Tablas[i, Convert.ToInt32(hehpvyadq.tdtsddlfc(-266542214))]))
                                            {
                                                // The slot index comes from a helper constant rather
                                                // than contadortablas, so repeated differences land
                                                // in the same slot of tablas.
                                                tablas[Convert.ToInt32(zrnuubnfo.hruzatmcl(-1650827509))] = TABLASPROD[ii,
                                                Convert.ToInt32(cyztmlkwi.rhjtxcryb(-467027500))];
                                                contadortablas = gyyqctztz.eienuhlfs(contadortablas, Convert.ToInt32(ykcndzuzj.kudzhoibe(1379054385)));
                                            }//FIN DEL IF DE LA COMPARACION
                                        }
                                        else
                                        {
                                            // An empty Tablas row ends the search, so Tablas must
                                            // be filled from the top with no gaps or later rows
                                            // are never compared.
                                            if (Tablas[i, Convert.ToInt32(vwegasvoz.mtpjuzpck(562154403))] == null)
                                            {
                                                break;
                                            }
                                        }
                                    }//FIN DEL FOR
                                }
                                else
                                {
                                    // The first empty TABLASPROD row ends the outer loop.
                                    break;
                                }
                            }//FIN DEL FOR
                            //INICIO DE LA COMPARACION DE VERIFICACION
                            for (int i = Convert.ToInt32(dmqjuzmzl.fcgpgfnpb(-400113135));
                                (i > nqwosizto.dzyprvsyj(tablas.Length, Convert.ToInt32(gbyhyfvfp.jqasqtees(775117624)))) == Convert.ToBoolean(dubiwluin.ptufntlqk(-655807753));
                                i = myzcmcigh.dfzkmrutz(i, Convert.ToInt32(kwdepctcq.buqiowzgc(-890897426))))
                            {
                                // Both branches break, so the first slot visited decides
                                // existencia: a non-null value means a difference was recorded,
                                // and a null means none was.
                                if ((tablas[i] != null))
                                {
                                    existencia = Convert.ToInt32(chcismzbv.cvghyngyd(-165766669));
                                    break;
                                }
                                else if ((tablas[i] == null))
                                {
                                    existencia = Convert.ToInt32(qkwryqitl.qfczaleax(-774704018));
                                    break;
                                }
                            }
                            //FIN DE LA COMPARACION DE VERIFICACION
                            if ((existencia == Convert.ToInt32(shbqzqosw.ftfwgcxdk(1980270556))))
                            {
                                string RUTADESTINO = RUTAEMPRESA + @"\DEElroRex\";
                                // The old path must be built before VersionTTEK is overwritten
                                // below, or it would point at the new file.
                                string ARCHIVOANTERIOR = RUTADESTINO + ObviLio.Properties.Settings.Default.VersionTTEK +
                                    ".TKSPROD";
                                // The new file name is taken from a cell of Tablas, the same
                                // source as the setting saved below.
                                RUTADESTINO = RUTADESTINO + Tablas[Convert.ToInt32(imrakrpmo.qvtpewkse(1127107969)),
                                    Convert.ToInt32(trogghziu.vivbivcuf(881754055))] + ".TKSPROD";
                                // FileMode.Create truncates an existing file, so rewriting under
                                // an unchanged name leaves no stale bytes.
                                FileStream OBJARCHIVO = new FileStream(RUTADESTINO, FileMode.Create);
                                BinaryWriter DEPLOYMENT = new BinaryWriter(OBJARCHIVO);
                                try
                                {
                                for (int i = Convert.ToInt32(fkcuyphid.iqrplkqgt(-1887091258));
                                    (i > bnqgsjyik.kbrpclahj(Tablas.Length, Convert.ToInt32(pytdnaxrh.bstagbpio(-415996016)))) == Convert.ToBoolean(zdvtejamj.aswkjhhaf(1992141293));
                                    i = xmjeugqnu.fucgxcrxe(i, Convert.ToInt32(eadcctgxl.beseeeywc(709271394))))
                                {
                                    if (Tablas[i, Convert.ToInt32(tqgeethxt.qmoqubggu(-773507885))] != null)
                                    {
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(ybjyfsxvj.soirotqrw(-760658538))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(ytsgujnjf.iwhuxvmyb(2139484863))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(gwcxaoohe.uspwrozcm(-1767657640))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(zrnuubnfo.hruzatmcl(-1650827500))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(eiucgrdqk.bsdepmzwn(-2137020078))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(iupgjntqt.jefbrghqi(-81437811))]);
                                        DEPLOYMENT.Write(Tablas[i, Convert.ToInt32(htxtbqrpb.xomkorlwh(-727166057))]);
                                    }
                                    else
                                    {
                                        break;
                                    }
                                }
                                }
                                finally
                                {
                                    DEPLOYMENT.Close();
                                }
                                ObviLio.Properties.Settings.Default.VersionTTEK =
                                Tablas[Convert.ToInt32(zrnuubnfo.hruzatmcl(-1650827509)),
                                Convert.ToInt32(zooihptfx.jfavazaqv(-1682431635))];
                                // The setting is saved before the old file and TKTemp are deleted,
                                // so a failure in those deletions still leaves it naming the file
                                // just written.
                                ObviLio.Properties.Settings.Default.Save();
                                // The old file is deleted only when it is a different file from
                                // the one just written. Comparing paths case-insensitively, as
                                // Windows file names are, keeps a case-only difference from
                                // deleting the new file.
                                if (!string.Equals(ARCHIVOANTERIOR, RUTADESTINO, StringComparison.OrdinalIgnoreCase) &&
                                    System.IO.File.Exists(ARCHIVOANTERIOR))
                                {
                                    System.IO.File.Delete(ARCHIVOANTERIOR);
                                }
                                // BORRAR ARCHIVOS TEMPORALES
                                bool eeeHB = System.IO.Directory.Exists(RUTAEMPRESA +
                                    @"\TKTemp\" );
                                if (eeeHB)
                                {
                                    System.IO.Directory.Delete(RUTAEMPRESA +
                                    @"\TKTemp\",
                                    Convert.ToBoolean(mgpbjmkqz.sbcmgpbyn(985642726)));
                                }
                                // This status means the new version file was written, the setting
                                // saved and the temporary folder cleared.
                                existencia = Convert.ToInt32(kngnayqka.icaolijmn(1345040756));
                            }
                        }
                        else
                        {
                            // Reached when the first TABLASPROD row is empty: no comparison is
                            // made, no file is written and VersionTTEK is unchanged.
                            existencia = Convert.ToInt32(junpqpovm.chyicbmao(-594934785));
                        }
                    }
                    else if ((ObviLio.Properties.Settings.Default.VersionTTEK != "") && (existe == Convert.ToInt32(rytkzkahk.kzbkicogf(1200557369))))
                    {
                        existencia = ConsultaVersion.EXTRAERARCHIVOTEMPORAL(RUTAEMPRESA);
                        existencia = ConsultaVersion.LEERARCHIVOTEMPORAL(Tablas, RUTAEMPRESA);
                        string ARCHIVOPRODWO = RUTAEMPRESA + @"\DEElroRex\" + ObviLio.Properties.Settings.Default.VersionTTEK
                        + ".TKSPROD";
                        FileStream OBJARCHIVOWO = new FileStream(ARCHIVOPRODWO, FileMode.OpenOrCreate);
                        // OpenOrCreate keeps existing content, so SetLength(0) empties the file
                        // first. Without it, a shorter new list would leave bytes of the old one
                        // after its end.
                        OBJARCHIVOWO.SetLength(0);
                        BinaryWriter EWO = new BinaryWriter(OBJARCHIVOWO);
                        try
                        {
                        // Rows stop at the first null in the tested column, as in the other
                        // writers.
                        for (int i = Convert.ToInt32(meryshpus.qtgevcvhy(-1968411747));
                            (i > ksjebisdt.wmcanppwv(Tablas.Length, Convert.ToInt32(meryshpus.qtgevcvhy(-1968411748)))) == Convert.ToBoolean(lbjcdxwky.iojbmeisp(-1359512726));
                            i = alcmocypt.sabxieazf(i, Convert.ToInt32(jxsdbyehp.ogsokovqt(-1011542910))))
                        {
                            if (Tablas[i, Convert.ToInt32(ypfozjagq.zxqudsvis(-1141490319))] != null)
                            {
                                EWO.Write(Tablas[i, Convert.ToInt32(iazawbref.rmfciayff(912553194))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(yptghjfhg.cayauceqa(-925947274))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(snrktospe.hfrhdpcnj(688729018))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(eadcctgxl.beseeeywc(709271392))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(kmfnqqauy.edkuklpgq(-1412999709))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(kyvptfofd.tufzcbkyg(-615357119))]);
                                EWO.Write(Tablas[i, Convert.ToInt32(iagzqmkzi.inkcqwfpq(-121535596))]);
                            }
                            else
                            {
                                break;
                            }
                        }
                        }
                        finally
                        {
                            EWO.Close();
                        }
                        bool eeeHB = System.IO.Directory.Exists(RUTAEMPRESA +
                            @"\TKTemp\" );
                        if (eeeHB)
                        {
                            System.IO.Directory.Delete(RUTAEMPRESA +
                            @"\TKTemp\",
                            Convert.ToBoolean(qqmdtofun.vvtcmzazb(-1847870175)));
                        }
                        // This status is set only after the rewrite and the TKTemp cleanup both
                        // succeed.
                        existencia = Convert.ToInt32(gwppfjxyr.bnuzfsvbs(378191689));
                    }
                }
            }
            catch (Exception EX)
            {
                // Any exception, from folder creation, file deletion, a write or the TKTemp
                // removal, is shown to the user and becomes an error status. Files already written
                // before the failure stay in place.
                System.Windows.Forms.MessageBox.Show(EX.Message);
                existencia = Convert.ToInt32(htxtbqrpb.xomkorlwh(-727165972));
            }
            return existencia;
        }
    }
}

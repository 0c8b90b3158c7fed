/*
 * Solves a linear program with a two-phase tableau simplex. funcCalcLP stores the objective
 * (mkeisu), the constraint rows with the right-hand side in column 0 (jkeisu) and the relation
 * characters (tkeisu) in fields. subInitSimplex then builds tSimplex with slack columns and an
 * objective row. Phase 1 runs only when some row has no slack basis; phase 2 then optimizes, and
 * basic original variables are copied into result. All working state lives in instance fields, so
 * one instance must not run two solves at once.
 */
namespace CalcLPCs
{
    using System;

    public class CalcLP {

      /// <summary>
      /// Nonzero makes lprintf and both dump methods write to the console.
      /// </summary>
      int flgDebug=1;
   private void  lprintf(String msg) {
     if(flgDebug==0) return ;
     Console.WriteLine(msg);
    }


	/// <summary>
	/// Records which column is basic in a tableau row; dtype holds a BaseType value, and a negative
	/// index marks the starting basis of row -index.
	/// </summary>
	struct TypeBaseValue{
    public int index;   //変数の番号
    public int dtype;  // S or X
    };
  /// <summary>
  /// Jini marks a row that has no slack basis ('&gt;' or '='), which phase 1 must drive out.
  /// </summary>
  enum BaseType :int  { Free=1, Slack=2, Jini=-1 };
    
    
    int nDijits = 10;

  const double MINUS = -1E-10;
  const double EPS = 1E-9;
  const double LARGE = 9E30;
  const int MAX_LOOP=10000;
  const int MAX_ROW=100;        // max # constraints + 1
  const int MAX_COL=50;        // max # variables + 1
  int nXCols, nSCols, nCols, nBRows, nJCount;  // # constraints,variables
  int nRows,ntRows, ntCols;
  int pcol,prow,flgMax;
  TypeBaseValue[] tBase=new TypeBaseValue[MAX_COL];
 double[,] tSimplex=new double[MAX_ROW,MAX_COL];
 double[] mkeisu=new double[MAX_COL];
 double [,]jkeisu=new double[MAX_ROW,MAX_COL];
 char [] tkeisu=new char[MAX_ROW];




  void subCopyParameter(int _flgMax, int col, int row,
                double[] _mkeisu, double[,] _jkeisu, char[] _tkeisu)
  {
    int j, i;

      flgMax = _flgMax ;
      pcol = col;
      prow = row;
      // The arrays are kept by reference; tkeisu is copied, as subInitSimplex flips its signs.
      mkeisu = _mkeisu;
      jkeisu = _jkeisu;
      tkeisu = (char[])_tkeisu.Clone();

  }

  /// <summary>
  /// Reads jkeisu flattened column by column: with prow=2, jkeisu[0,1] comes from index 1*3+0=3.
  /// </summary>
  void subSaveParameter(int _flgMax, int col, int row,
                double[] _mkeisu, double[] _jkeisu, char[] _tkeisu)
  {
    int j, i;
    int idx;

    flgMax=_flgMax;
    pcol = col;
    prow = row;
    for(j=0; j<=pcol; j++)  mkeisu[j] = _mkeisu[j];
    for(i=0;i<=prow;i++) tkeisu[i]=_tkeisu[i];

    for(i=0; i<=prow; i++) {
      for(j=0; j<=pcol; j++) {
      idx=j*(prow+1)+i;
      jkeisu[i,j] = _jkeisu[idx];
      }
    }
  }

  void subDumpParameter()
  {
    int i,j;
    String wbuf,wart;

    if(flgDebug==0) return;
    lprintf("==================================================");
    lprintf("TITLE MIP");
    wbuf="";
    for( i=1; i<= pcol; i++) {
      if(mkeisu[i]!=0){
        wart=String.Format("{0}X{1}",mkeisu[i],i);
        if(wbuf.Length >0) wbuf += " + ";
        wbuf += wart;
        }
      }
    if(flgMax==0) lprintf(String.Format("MIN  {0}",wbuf));
    else lprintf(String.Format("MAX  {0}",wbuf));
    lprintf("ST");

    for(i=0; i< prow; i++)
      {
        wbuf="";
        for(j=1; j<= pcol; j++)
         {
        if(jkeisu[i,j]!=0){
        wart=String.Format("{0}X{1}",jkeisu[i,j],j);
        if(wbuf.Length >0) wbuf += " + ";
        wbuf += wart;
        }
      }
    wart=String.Format("{0}",jkeisu[i,0]);

      lprintf(String.Format("{0})  {1} {2} {3}",
                     (i+1),wbuf,tkeisu[i],wart));
      }

    lprintf("END");
  }

  void subDumpSimplex()
  {
    int i,j;
    String wbuf,wart;

    if(flgDebug==0) return;
    lprintf("-------------------------------------------------------");

    // Rows up to nBRows are constraints; later rows are the objective row and, during phase 1, the
    // phase-1 row, labelled Z.
    for(i=1; i<=nRows; i++) {
      if(i<=nBRows){
        switch(tBase[i].dtype) {
        case (int)BaseType.Free: wart=" X"; break;
          case (int)BaseType.Slack: wart=" S"; break;
          case (int)BaseType.Jini: wart=" J"; break;
          default: wart=""; break;
          }
        }
        else {
          wart=" Z";
          }
      wbuf=String.Format("{0}{1}{2}",i,wart,tBase[i].index);
      wbuf += "  ";
      for(j=1; j<=nCols; j++) {
        wart=String.Format("  {0}",tSimplex[i,j]);
        wbuf += wart;
        }
      lprintf(wbuf);
      }
  }

 int funcColType(int bcol) {
    if(bcol<=nXCols) return((int)BaseType.Free);
    return((int)BaseType.Slack);
  }

  /// <summary>
  /// Values in [MINUS, EPS] count as zero, so tiny rounding noise of either sign is ignored.
  /// </summary>
  bool isZero(double d) {
    if(d>=MINUS && d<=EPS) return true;
    return false;
  }

  bool isMinus(double d) {
    if(d<MINUS ) return true;
    return false;
  }

  bool isPlus(double d) {
    if(d>EPS ) return true;
    return false;
  }
  double funcRound(double dValue) {
    double dTrg;

    dTrg=dValue;
    if(isZero(dTrg))  return(0.0);
    return(dValue);
  }

/*tableau 係数行列の初期化*/
void subInitSimplex(int flg)
{
    int i,j;

    Array.Clear(tSimplex, 0, tSimplex.Length);
    // prow+1 constraint rows are used, so the caller passes the index of the last constraint row
    // rather than a count.
    nRows=prow+1;
    nBRows=nRows;

     nXCols=pcol;
    nCols=nXCols;

     for(i=1;i<=nBRows;i++)  {
       for(j=0; j<=nCols; j++) {
         tSimplex[i,j]=jkeisu[i-1,j];
       }
     }

    for(i=1;i<=nBRows;i++)  {
        // Negates rows with a negative right-hand side so every RHS is at least 0, swapping '<'
        // and '>' to keep the same constraint.
        if(tSimplex[i,0]<0)
        {
            if(tkeisu[i-1]=='>' )tkeisu[i-1]='<';
            else if(tkeisu[i-1]=='<')tkeisu[i-1]='>';
            for(j=0; j<=nCols; j++) tSimplex[i,j]=(-tSimplex[i,j]);
        }
        else if(tSimplex[i,0]==0 && (tkeisu[i-1]=='>'))
        {
            tkeisu[i-1]='<';
          for(j=1; j<=nCols; j++) tSimplex[i,j]=(-tSimplex[i,j]);
       }
     }
    nSCols=0;
    for(i=1; i<=nBRows; i++) {
      // Each inequality gets its own slack column after the nXCols variables: +1 for '<', -1 for
      // '>' (surplus); '=' rows get none.
      if(tkeisu[i-1] !='=' ) {
        nSCols++;
        nCols++;
        if(tkeisu[i-1]=='<') tSimplex[i,nCols]=1.0;
        else tSimplex[i,nCols]=-1.0;
      }
    }


    nRows++;
    for(j=0; j<=nXCols; j++) {
      // Maximizing negates the objective, so finding the most negative reduced cost works for both
      // senses.
      tSimplex[nRows,j]= flgMax==0 ? mkeisu[j] : -mkeisu[j];
    }

    nJCount=0;
    for(i=1; i<=nBRows; i++) {
      if(tkeisu[i-1]=='<') {
        tBase[i].index=i*-1;
	      tBase[i].dtype=(int)BaseType.Slack;
      } else {
        nJCount++;
        tBase[i].index=i*-1;
	      tBase[i].dtype=(int)BaseType.Jini;
      }
    }

    // The phase-1 row is minus the sum of the Jini rows; for x1+x2>=4 it holds -4 in column 0, -1
    // under x1 and x2, and +1 under the surplus column.
    if(nJCount > 0) {
      nRows++;
      for(j=0; j<=nCols; j++) {
        double dTmp=0.0;
        for(i=1; i<=nBRows; i++) {
          if(tBase[i].dtype==(int)BaseType.Jini) dTmp -=tSimplex[i,j];
        }
        tSimplex[nRows,j]=dTmp;
      }
    }
 }

int funcFindBaseCol(int mindex)
{
    int i,rc;
    double dMin;

    rc=0; dMin=MINUS;
    // Strict < keeps the first of equal minima; returning 0 means no entry is below MINUS, so the
    // row is optimal.
    for (i=1;i<=nCols;i++ )
    {
        if ( tSimplex[mindex,i]< dMin)
        {
            dMin=tSimplex[mindex,i];
            rc=i;
        }

    }

    return(rc);
}

int funcFindBaseRow(int bcol)
{
    int i,rc;
    double dMin,dTmp;

    rc=0; dMin=LARGE;
    for (i=1;i<=nBRows ;i++ )
    {
        // Ratio test over constraint rows only; ties go to the earliest row, and 0 means the
        // column is unbounded.
        if ( tSimplex[i,bcol]>EPS)
        {
            dTmp=tSimplex[i,0]/tSimplex[i,bcol];
            if (dTmp< dMin)
            {
                dMin=dTmp;
                rc=i;
            }
        }
    }

    return(rc);
}

void subCalcPivot(int baseRow,int pivotCol)
{
        int i,j;
        double dTmp,dValue;

        dTmp=tSimplex[baseRow,pivotCol];

        for(j=0;j<=nCols ;j++)
        {
            dValue=tSimplex[baseRow,j]/dTmp;
            tSimplex[baseRow,j]=dValue;
        }


        // Eliminates the pivot column from every other row up to nRows, including the objective
        // and phase-1 rows, so their reduced costs stay current.
        for (i=1;i<=nRows ;i++ )
        {
            if(i!=baseRow)
            {
                dTmp=tSimplex[i,pivotCol];
                for(j=0;j<=nCols;j++)
                {
                    dValue=tSimplex[i,j]-tSimplex[baseRow,j]*dTmp;
                    tSimplex[i,j]=dValue;
                }
            }
        }

    return;
}

/// <summary>
/// 目的関数がMax/Minのいずれの形式でも対応
/// </summary>
int funcCalcSimplex(int intPhase)
{
    int iMindex,i,cnt;
    int iBaseCol,iBaseRow;
    int imax;

    // The last row is the phase-1 row while it exists and the objective row otherwise.
    iMindex=nRows;

    cnt=0;
      while(true)
    {
      iBaseCol=funcFindBaseCol(iMindex); // 基底列を求める
      // Returns 0 at the optimum; -1 when a column is unbounded or after MAX_LOOP pivots.
      if(iBaseCol==0) return(0);

      iBaseRow=funcFindBaseRow(iBaseCol); // 基底行を求める
      if (iBaseRow==0) {
        return(-1);
        }

      // 繰り返し回数をチェック
      cnt++;
      if(cnt > MAX_LOOP) {
        return(-1);
        }

      tBase[iBaseRow].index=iBaseCol;
      tBase[iBaseRow].dtype=funcColType(iBaseCol);
      subCalcPivot(iBaseRow,iBaseCol);
    }
}

int funcCalcPhase1()
{
    int j,k;
    double z;

    if(funcCalcSimplex(1) != 0)   /* infeasible or unbounded */
       return(-1);

    // A phase-1 minimum above zero leaves the artificial sum positive, so the constraints cannot
    // all hold.
    if(-tSimplex[nRows,0]> EPS) {
      return(-2);
      }

   for(j=1; j<=nCols; j++) {
     // Columns with positive phase-1 reduced cost are zeroed in every row so phase 2 never selects
     // them.
     if( isPlus(tSimplex[nRows,j]))
      {
        for(k=1; k<=nRows; k++)  tSimplex[k,j]=0.0;
        }
     }

   // Dropping the phase-1 row makes the objective row last, as funcCalcSimplex expects.
   nRows--;

    return(0);
  }

  int funcCalcPhase2() {
    if(funcCalcSimplex(2)==0) return(0);
    return(-1);
 }

 public int funcCalcLP( int _flgMax,int col, int row,double[] _mkeisu, double[,] _jkeisu,
		     char[] _tkeisu,double[] result)
 {
    int i,j;

  subCopyParameter(_flgMax,col,row,_mkeisu,_jkeisu,_tkeisu);
  subDumpParameter();

      // Zeroes result first: variables that end outside the basis keep 0.
      for( i=0; i<col; i++)
      {
        result[i]=0;
      }

  subInitSimplex(flgMax);

      if(nJCount > 0 ) 
      {
        if(funcCalcPhase1() !=0 )  return(-1);
      }
      
     if(funcCalcPhase2()!=0 )    return (-1);

    // Stops before nRows because that row is the objective row; only Free rows map to original
    // variables, at index-1.
    for(i=1; i<nRows; i++)
    {
      if(tBase[i].dtype==(int)BaseType.Free) result[tBase[i].index-1]=tSimplex[i,0];
    }

     return(0);
  }
}
}
